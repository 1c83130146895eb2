''' <summary>
''' One entry of a clsSort: the field to sort by, its field type and the direction.
''' </summary>
Friend Class clsSortField

    ' Real name of the field (a Voc column, a table name or a pseudo-field such as "User_Value")
    Friend mstrField As String
    ' Field type of mstrField
    Friend meintFT As genuFT
    ' True: descending order
    Friend mblnDesc As Boolean

    Friend Sub New()
        Clear()
    End Sub

    Friend Sub Clear()
        mstrField = ""
        meintFT = genuFT.Unknown
        mblnDesc = False
    End Sub

    Friend Sub SetValues(ByVal vstrField As String, ByVal veintFT As genuFT, ByVal vblnDesc As Boolean)
        mstrField = vstrField
        meintFT = veintFT
        mblnDesc = vblnDesc
    End Sub

End Class
