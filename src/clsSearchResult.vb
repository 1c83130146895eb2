''' <summary>A match of an editor search: the element it is in and the place within its text.</summary>
Friend Class clsSearchResult

    Friend mintSearchPosID As Integer      ' piece * 100000 + position in the piece
    Friend mVLin As clsVLin
    Friend mVAddElem As clsVAddElem
    Friend mVMedElem As clsVMedElem
    Friend meintCont As clsVP.menuCont
    Friend mintSelStart As Integer         ' 1-based within the element's text
    Friend mintSelLength As Integer
    ''' <summary>
    ''' These indexes let SetRefsToNewVEntry find the same elements in a new parse; -1 means the
    ''' match is not in such an element.
    ''' </summary>
    Private ReadOnly mintIVLin As Integer = -1
    Private ReadOnly mintAddType As Integer = -1
    Private ReadOnly mintAddElem As Integer = -1
    Private ReadOnly mintMedType As Integer = -1
    Private ReadOnly mintMedElem As Integer = -1

    Friend Sub New(ByVal vPrePrin As clsPrePrin, ByVal vintSearchPosID As Integer, ByVal vintSelStart As Integer, ByVal vintSelLength As Integer)
        mintSearchPosID = vintSearchPosID
        mVLin = vPrePrin.mVLin
        mVAddElem = vPrePrin.mVAddElem
        mVMedElem = vPrePrin.mVMedElem
        meintCont = vPrePrin.meintCont
        mintSelStart = vintSelStart
        mintSelLength = vintSelLength
        If mVLin IsNot Nothing Then mintIVLin = mVLin.IndexInEntry
        If mVAddElem IsNot Nothing Then
            ' The type is kept as an integer so it can index mType of the new parse.
            mintAddType = CInt(mVAddElem.ParentAddType.meintType)
            mintAddElem = mVAddElem.IndexInType
        End If
        If mVMedElem IsNot Nothing Then
            mintMedType = CInt(mVMedElem.ParentMedType.Type)
            mintMedElem = mVMedElem.IndexInType
        End If
    End Sub

    ''' <summary>Points the element references at the same elements of another parse of the entry.</summary>
    Friend Sub SetRefsToNewVEntry(ByVal vVEntry As clsVEntry)
        ' Cleared first, so any index that no longer fits leaves its reference as Nothing instead
        ' of pointing into the old parse.
        mVLin = Nothing
        mVAddElem = Nothing
        mVMedElem = Nothing
        ' The line index must lie in 0 .. mintNVLin - 1 of the new entry, or no reference is set.
        If vVEntry Is Nothing OrElse mintIVLin < 0 OrElse mintIVLin >= vVEntry.mintNVLin Then Exit Sub
        mVLin = vVEntry.mVLin(mintIVLin)
        If mintAddType >= 0 Then
            With mVLin.mVAdds.mType(mintAddType)
                ' The element index is checked against the element count of the new parse.
                If mintAddElem >= 0 And mintAddElem < .mintNElem Then mVAddElem = .mElem(mintAddElem)
            End With
        End If
        If mintMedType >= 0 And mintMedType <= clsVMeds.mintMAX_TYPE Then
            With mVLin.mVMeds.mType(mintMedType)
                If mintMedElem >= 0 And mintMedElem < .mintNElem Then mVMedElem = .mElem(mintMedElem)
            End With
        End If
    End Sub

End Class
