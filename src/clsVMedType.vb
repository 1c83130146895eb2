''' <summary>The media references of one media type (genuMT) of a line.</summary>
Friend Class clsVMedType

    ''' <summary>
    ''' Holds exactly mintNElem elements. AddElem, RemoveElem and Clear resize the array each time,
    ''' so its length always equals the count.
    ''' </summary>
    Friend mElem() As clsVMedElem       ' 0-based
    Friend mintNElem As Integer
    Private ReadOnly meintType As genuMT
    Private ReadOnly mParentMeds As clsVMeds

    Friend Sub New(ByVal vParent As clsVMeds, ByVal veintType As genuMT)
        mParentMeds = vParent
        meintType = veintType
        ReDim mElem(-1)
    End Sub

    Friend ReadOnly Property Type() As genuMT
        Get
            Return meintType
        End Get
    End Property

    Friend ReadOnly Property ParentMeds() As clsVMeds
        Get
            Return mParentMeds
        End Get
    End Property

    Friend Sub Clear()
        ReDim mElem(-1)
        mintNElem = 0
    End Sub

    Friend Function AddElem(ByVal vstrText As String) As clsVMedElem
        ' Grows by one slot per call, and the new element gets this type as its parent.
        ReDim Preserve mElem(mintNElem)
        mElem(mintNElem) = New clsVMedElem(Me, vstrText)
        mintNElem += 1
        Return mElem(mintNElem - 1)
    End Function

    Friend Sub RemoveElem(ByVal vintIndex As Integer)
        If vintIndex < 0 Or vintIndex >= mintNElem Then Exit Sub
        ' Later elements move down one place, and an index out of range is ignored. Removing index
        ' 1 of 3 moves element 2 to slot 1 and shrinks the array to 2.
        For i As Integer = vintIndex To mintNElem - 2
            mElem(i) = mElem(i + 1)
        Next
        mintNElem -= 1
        ReDim Preserve mElem(mintNElem - 1)
    End Sub

    Friend Function IndexOf(ByVal vElem As clsVMedElem) As Integer
        For i As Integer = 0 To mintNElem - 1
            ' Compares references, so only this very object is found, not another element with the
            ' same text.
            If mElem(i) Is vElem Then Return i
        Next
        Return -1
    End Function

End Class
