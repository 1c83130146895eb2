''' <summary>One addition of a line: its text and the separator before it, both in voc format.</summary>
Friend Class clsVAddElem

    Friend mstrText As String = ""
    Friend mstrSep As String = ""
    Private ReadOnly mParentAddType As clsVAddType

    Friend Sub New(ByVal vParent As clsVAddType, ByVal vstrText As String, ByVal vstrSep As String)
        mParentAddType = vParent
        mstrText = If(vstrText, "")
        mstrSep = If(vstrSep, "")
    End Sub

    Friend ReadOnly Property ParentAddType() As clsVAddType
        Get
            Return mParentAddType
        End Get
    End Property

    Friend ReadOnly Property IndexInType() As Integer
        Get
            Return mParentAddType.IndexOf(Me)
        End Get
    End Property

    Friend Sub SetNewSepText(ByVal vstrSep As String)
        mstrSep = If(vstrSep, "")
    End Sub

End Class
