''' <summary>The additions of one kind (clsVAdds.menuType) of a line.</summary>
Friend Class clsVAddType

    Friend meintType As clsVAdds.menuType
    ''' <summary>
    ''' mElem always holds exactly mintNElem elements, because every insert and remove resizes it,
    ''' so its upper bound stays mintNElem - 1.
    ''' </summary>
    Friend mElem() As clsVAddElem       ' 0-based
    Friend mintNElem As Integer
    Private ReadOnly mParentAdds As clsVAdds

    Friend Sub New(ByVal vParent As clsVAdds, ByVal veintType As clsVAdds.menuType)
        mParentAdds = vParent
        meintType = veintType
        ' ReDim to -1 gives an empty array instead of Nothing, so IndexOf and ReDim Preserve work
        ' on a new kind.
        ReDim mElem(-1)
    End Sub

    ''' <summary>The kind as genuAT (genuAT.None for kinds that have none).</summary>
    Friend ReadOnly Property Type() As genuAT
        Get
            Return clsVAdds.ATOfType(meintType)
        End Get
    End Property

    Friend ReadOnly Property ParentAdds() As clsVAdds
        Get
            Return mParentAdds
        End Get
    End Property

    Friend Sub Clear()
        ReDim mElem(-1)
        mintNElem = 0
    End Sub

    Friend Function AddElem(ByVal vstrText As String, ByVal vstrSep As String) As clsVAddElem
        ' Appending is an insert at the current count, so the new element lands last.
        Return InsertElem(mintNElem, vstrText, vstrSep)
    End Function

    ''' <summary>Inserts an element at vintIndex (0-based); later ones move up.</summary>
    Friend Function InsertElem(ByVal vintIndex As Integer, ByVal vstrText As String, ByVal vstrSep As String) As clsVAddElem
        ' The index is clamped to 0 through mintNElem: with 3 elements, -2 inserts at 0 and 9
        ' appends at 3.
        vintIndex = Math.Min(Math.Max(vintIndex, 0), mintNElem)
        ReDim Preserve mElem(mintNElem)
        ' Shifting from the top down moves each element before its slot is overwritten.
        For i As Integer = mintNElem To vintIndex + 1 Step -1
            mElem(i) = mElem(i - 1)
        Next
        mElem(vintIndex) = New clsVAddElem(Me, vstrText, vstrSep)
        mintNElem += 1
        Return mElem(vintIndex)
    End Function

    Friend Sub RemoveElem(ByVal vintIndex As Integer)
        If vintIndex < 0 Or vintIndex >= mintNElem Then Exit Sub
        For i As Integer = vintIndex To mintNElem - 2
            mElem(i) = mElem(i + 1)
        Next
        mintNElem -= 1
        ' Removing the only element gives ReDim Preserve mElem(-1), an empty array.
        ReDim Preserve mElem(mintNElem - 1)
    End Sub

    ''' <summary>
    ''' Elements are compared by reference, so an element with equal text from another kind gives
    ''' -1.
    ''' </summary>
    Friend Function IndexOf(ByVal vElem As clsVAddElem) As Integer
        For i As Integer = 0 To mintNElem - 1
            If mElem(i) Is vElem Then Return i
        Next
        Return -1
    End Function

End Class
