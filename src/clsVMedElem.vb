''' <summary>One media reference of a line: a file name or, for phonetics, the IPA text.</summary>
Friend Class clsVMedElem

    Friend mstrText As String = ""
    Private ReadOnly mParentMedType As clsVMedType

    Friend Sub New(ByVal vParent As clsVMedType, ByVal vstrText As String)
        mParentMedType = vParent
        mstrText = If(vstrText, "")
    End Sub

    Friend ReadOnly Property ParentMedType() As clsVMedType
        Get
            Return mParentMedType
        End Get
    End Property

    Friend ReadOnly Property IndexInType() As Integer
        Get
            Return mParentMedType.IndexOf(Me)
        End Get
    End Property

End Class
