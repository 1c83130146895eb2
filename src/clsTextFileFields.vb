''' <summary>
''' The fields offered in frmTextFile's insert list; mField is 1-based in the order of Add.
''' </summary>
Friend Class clsTextFileFields

    Private mlstField As New List(Of clsTextFileField)

    Friend Sub Clear()
        mlstField.Clear()
    End Sub

    Friend ReadOnly Property Count() As Integer
        Get
            Return mlstField.Count
        End Get
    End Property

    Friend ReadOnly Property mField(ByVal vintIndex As Integer) As clsTextFileField
        Get
            Return mlstField(vintIndex - 1)
        End Get
    End Property

    ''' <summary>
    ''' Adds a field and its caption to the insert list vcbo, so both stay in the same order.
    ''' </summary>
    Friend Sub Add(ByVal vcbo As ComboBox, ByVal veintFieldType As genuFT, ByVal vstrCaption As String, _
                   Optional ByVal vstrTable As String = "", Optional ByVal vstrField As String = "", _
                   Optional ByVal vstrRefField As String = "", Optional ByVal vshoLang As Short = 0, _
                   Optional ByVal vshoMeanSent As Short = 0)
        Dim objField As New clsTextFileField
        With objField
            .meintFieldType = veintFieldType
            .mstrCaption = vstrCaption
            .mstrTable = vstrTable
            .mstrField = vstrField
            .mstrRefField = vstrRefField
            .mshoLang = vshoLang
            .mshoMeanSent = vshoMeanSent
        End With
        mlstField.Add(objField)
        If vcbo IsNot Nothing Then vcbo.Items.Add(vstrCaption)
    End Sub

End Class
