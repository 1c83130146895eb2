''' <summary>One choice of a multiple or large choice fill-in (clsFillIns.mFillChoice).</summary>
Friend Class clsFillChoice

    Friend mstrText As String = ""   ' voc format

    Friend Sub New(ByVal vstrText As String)
        mstrText = If(vstrText, "")
    End Sub

End Class
