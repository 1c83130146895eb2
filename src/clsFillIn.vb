''' <summary>
''' A gap that the user fills in (or, for a translation, the whole answer): its solution, the
''' current input and how it was graded.
''' </summary>
Friend Class clsFillIn

    Friend Enum menuType
        Input = 0            ' typed into the gap
        MultipleChoice = 1   ' one of its choices (mintChoiceMin..Max of the clsFillIns)
        LargeChoice = 2      ' one of a choice list shared by several gaps
        Translation = 3      ' the translation of the question, typed below it
        View = 4             ' only shown, not asked
    End Enum

    Friend meintType As menuType = menuType.Input
    Friend mintLang As Integer
    Friend mstrSolve As String = ""          ' solution in voc format
    Friend mstrAlternatives As String = ""   ' other right answers in voc format, joined by NullChar
    Friend mstrGiven As String = ""          ' text given in the gap at the start
    Friend mstrCurrent As String = ""        ' the user's input in voc format
    Friend mstrSpChMark As String = ""       ' "x" for each wrong character of the input
    Friend mshoPerc As Short = -1            ' right percentage; -1 not yet checked, 101 no input
    Friend mblnPercByHAPI As Boolean
    Friend mshoFate As Short                 ' -1 wrong, 0 not graded, 1 right, 2 learned
    Friend mblnSolved As Boolean
    Friend mintIVLinIndexPlus1 As Integer    ' index of its line in the entry + 1 (0: none)
    Friend mintIGapInLin As Integer          ' number of the gap within its line (1-based)
    Friend mintChoiceMin As Integer
    Friend mintChoiceMax As Integer
    Friend mintCurChoice As Integer          ' chosen choice (1-based within Min..Max), 0 none
    Friend mVMedsSignature As New clsVMedsSignature
    Friend mintScaleAddOfCT(4) As Integer    ' scale step of each pane (genuCT) it was laid out in

    Friend ReadOnly Property IsTypeView() As Boolean
        Get
            Return meintType = menuType.View
        End Get
    End Property

    Friend Sub CopyFrom(ByVal vFillIn As clsFillIn)
        meintType = vFillIn.meintType
        mintLang = vFillIn.mintLang
        mstrSolve = vFillIn.mstrSolve
        mstrAlternatives = vFillIn.mstrAlternatives
        mstrGiven = vFillIn.mstrGiven
        mstrCurrent = vFillIn.mstrCurrent
        mstrSpChMark = vFillIn.mstrSpChMark
        mshoPerc = vFillIn.mshoPerc
        mblnPercByHAPI = vFillIn.mblnPercByHAPI
        mshoFate = vFillIn.mshoFate
        mblnSolved = vFillIn.mblnSolved
        mintIVLinIndexPlus1 = vFillIn.mintIVLinIndexPlus1
        mintIGapInLin = vFillIn.mintIGapInLin
        mintChoiceMin = vFillIn.mintChoiceMin
        mintChoiceMax = vFillIn.mintChoiceMax
        mintCurChoice = vFillIn.mintCurChoice
        mVMedsSignature = New clsVMedsSignature(vFillIn.mVMedsSignature.mintIVLin)
        mintScaleAddOfCT = CType(vFillIn.mintScaleAddOfCT.Clone(), Integer())
    End Sub

End Class
