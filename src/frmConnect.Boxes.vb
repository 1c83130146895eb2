Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports Microsoft.DirectX.AudioVideoPlayback


Partial Friend Class frmConnect
	Inherits System.Windows.Forms.Form
    Private mUnitStat As clsUnitStat

    'Data of the session
    Friend mLearnSys As clsSys

    ''' <summary>
    ''' Window numbers compared in CallPPP: element 1 is treated as the question window and element
    ''' 2 as the answer window.
    ''' </summary>
    Private mshoCcWin() As Short

    Private mintDelayHalf() As Integer
    Private mdtmLastBreakDate As Date

    ''' <summary>
    ''' Maps a picture position (1 to mshoThisConQu) to the half shown there; only halves numbered
    ''' up to mshoThisConQuR are graded.
    ''' </summary>
    Private mintHalfOfPic() As Integer


    'Current screen


    Private Sub picText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picText.MouseUp
        Dim Index As Short = picText.GetIndex(sender)
        ' Adds the control's offset so the form's own MouseUp handler receives form coordinates.
        frmConnect_MouseUp(Me, New System.Windows.Forms.MouseEventArgs(e.Button, 0, e.X + picText(Index).Left, e.Y + picText(Index).Top, 0))
    End Sub

    Private Sub cmdLearned_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLearned.Click
        Dim intBox As Integer
        Dim intIHalf As Integer
        Dim intI As Integer
        Dim abf As clsAbf

        ' In view mode or learn mode 1 the button steps back one screen instead of grading; on the
        ' first screen it does nothing.
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            If mintIScreen > 1 Then
                mScreens.mintNextScreen = mintIScreen - 1
                ToDoExam(False)
                Exit Sub
            End If
        Else
            For intI = 1 To mshoThisConQu
                intIHalf = mintHalfOfPic(intI)
                If intIHalf > mshoThisConQuR Then
                    If mshoLinkLR(intI) > 0 Then
                    End If
                Else
                    abf = gAbfs.mAbf(mHalf(intIHalf).mintAbfNum)
                    ' A negative stored box is a flag (see PutIntoBox); clearing the sign gives
                    ' the plain box number used as a graph index.
                    abf.mintBox = Math.Abs(abf.mintBox)
                    intBox = abf.mintBox
                    ' The slot after the last box holds the learned total; it is set before
                    ' GraphJumpCall and again after the increment.
                    mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                    GraphJumpCall(intBox, mLearnSys.mintNBox + 1)
                    mGraphStateLearn.mintVocCount(intBox) -= 1
                    gUnitOpt.mintLearned += 1
                    mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                    picBox.Invalidate()
                    abf.mintBox = mLearnSys.mintNBox + 1
                    mintDelayHalf(intIHalf) = 0
                    abf.mintTry += 1
                    ' The bonus is 10 plus the box's PassiveRDelay divided by 5, rounded and
                    ' clamped to 0..5, so a delay of 12 gives 10 + 2 and a delay of 40 gives 10 +
                    ' 5.
                    gUnitOpt.mintPoints += 10 + MinMaxInt(CInt(mLearnSys.PassiveRDelay(intBox) / 5), 0, 5)
                End If
            Next
            ToDo(False)
        End If
    End Sub

    ''' <summary>
    ''' With vblnAfterBreak True the bookkeeping is skipped and only the next item is asked, so the
    ''' second call after a break does not add time or queue the halves twice.
    ''' </summary>
    Private Sub ToDo(ByVal vblnAfterBreak As Boolean)
        Dim intI As Integer

        If Not vblnAfterBreak Then
            TimeAdd()
            ToDoShared()
            cmdLearned.Enabled = gOptionsOpt.mblnSolveOmit
            If mUnitStat.HasPoints Then
                mUnitStat.ShowPoints(gUnitOpt.mintPoints)
            End If
            For intI = 1 To mshoThisConQu
                ' Halves up to mshoThisConQuR get the offset intI - mshoThisConQuR (zero or
                ' negative); later halves get 0, e.g. with three graded halves the offsets are -2,
                ' -1, 0, 0.
                mToAsk.DelayEntry(MinInt(intI - mshoThisConQuR, 0), mintDelayHalf(intI), mHalf(intI).mintAbfNum, gUnitOpt.meintTrainType)
            Next
            ' A break is considered only while entries remain unasked or more than five are still
            ' waiting.
            If gAbfs.Count - gUnitOpt.mintAsked > 0 Or mToAsk.CountWithoutGaps > 5 Then
                If gOptionsOpt.mblnBreakOn And Now.Subtract(mdtmLastBreakDate).TotalSeconds > gOptionsOpt.msngBreakMin * 60 Then
                    PauseBegin()
                    gfrmFrame.ShowWithCmdGen(My.Forms.frmBreak, genuForm.Break)
                    PauseEnd()
                    picBox.Invalidate()
                    mdtmLastBreakDate = Now
                    ' Exit Sub after the recursive call keeps AskNextVoc from running a second
                    ' time.
                    ToDo(True)
                    Exit Sub
                End If
            End If
        End If
        AskNextVoc()
    End Sub

    Private Sub PutIntoBox(ByVal vintIntoBox As Integer)
        Dim blnFirst As Boolean
        Dim intMis As Integer
        Dim intOldBox As Integer
        Dim intIHalf As Integer
        Dim intI As Integer
        Dim abf As clsAbf
        Dim sngPoints As Single

        If vintIntoBox = 0 Then
            Exit Sub
        End If
        For intI = 1 To mshoThisConQu
            intIHalf = mintHalfOfPic(intI)
            If intIHalf > mshoThisConQuR Then
                If mshoLinkLR(intI) > 0 Then
                End If
            Else
                abf = gAbfs.mAbf(mHalf(intIHalf).mintAbfNum)
                intOldBox = Math.Abs(abf.mintBox)
                ' A target within the boxes is a normal move; a target above mintNBox marks the
                ' entry learned; a negative target skips both branches but still counts a try.
                If vintIntoBox > 0 And vintIntoBox <= mLearnSys.mintNBox Then
                    If vintIntoBox > intOldBox Then
                        ' Moving up earns 7 plus the old box's PassiveRDelay / 5, clamped to 0..5.
                        gUnitOpt.mintPoints += 7 + MinMaxInt(CInt(mLearnSys.PassiveRDelay(intOldBox) / 5), 0, 5)
                    End If
                    If vintIntoBox < intOldBox Then
                        ' A negative stored box marks a first attempt; entries whose old box
                        ' counts as learned by BoxRWLearned lose that status.
                        blnFirst = abf.mintBox < 0
                        If mLearnSys.BoxRWLearned(intOldBox) Then
                            blnFirst = False
                        End If
                        ' mshoMisCountFirst 0 ignores mistakes on a first attempt, 1 counts them
                        ' fully, 2 counts them at half weight.
                        If Not blnFirst Or gOptionsOpt.mshoMisCountFirst > 0 Then
                            sngPoints = 5
                            If blnFirst And gOptionsOpt.mshoMisCountFirst = 2 Then
                                ' Half of 5 is 2.5, which CInt rounds to even, so the deduction
                                ' becomes 2.
                                sngPoints /= 2
                            End If
                            gUnitOpt.mintPoints -= CInt(sngPoints)
                            intMis = 100
                            If gOptionsOpt.mblnMisThrowBack And Math.Abs(intOldBox) > vintIntoBox Then
                                ' Example: throw-back from box 4 to box 1 gives 300; the extra
                                ' penalty adds 100 for 400; half weight on a first attempt leaves
                                ' 200.
                                intMis = 100 * (Math.Abs(intOldBox) - vintIntoBox)
                            End If
                            If gOptionsOpt.mblnMisExtra And Math.Abs(intOldBox) > 1 Then
                                intMis += 100
                            End If
                            If blnFirst And gOptionsOpt.mshoMisCountFirst = 2 Then
                                intMis \= 2
                            End If
                            abf.mintMis += intMis
                        End If
                    End If
                    ' The graph update runs for a same-box answer too, where the -1 and +1 cancel.
                    mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                    GraphJumpCall(intOldBox, vintIntoBox)
                    mGraphStateLearn.mintVocCount(intOldBox) -= 1
                    mGraphStateLearn.mintVocCount(vintIntoBox) += 1
                    picBox.Invalidate()
                    ' Storing the positive box clears the first-attempt flag.
                    abf.mintBox = vintIntoBox
                    ' Staying or dropping uses the wrong-answer delay of the new box, rising uses
                    ' the right-answer delay; Int truncates the product before conversion.
                    If vintIntoBox <= intOldBox Then
                        mintDelayHalf(intIHalf) = CInt(Int(mLearnSys.PassiveWDelay(vintIntoBox) * gUnitOpt.mshoNConQuR))
                    Else
                        mintDelayHalf(intIHalf) = CInt(Int(mLearnSys.PassiveRDelay(vintIntoBox) * gUnitOpt.mshoNConQuR))
                    End If
                ElseIf vintIntoBox > mLearnSys.mintNBox Then
                    ' Same learned handling as cmdLearned_Click, with the bonus taken from the old
                    ' box.
                    gUnitOpt.mintPoints += 10 + MinMaxInt(CInt(mLearnSys.PassiveRDelay(intOldBox) / 5), 0, 5)
                    mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                    GraphJumpCall(intOldBox, mLearnSys.mintNBox + 1)
                    mGraphStateLearn.mintVocCount(intOldBox) -= 1
                    gUnitOpt.mintLearned += 1
                    mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                    picBox.Invalidate()
                    abf.mintBox = mLearnSys.mintNBox + 1
                    mintDelayHalf(intIHalf) = 0
                End If
                abf.mintTry += 1
                If mUnitStat.HasPoints Then
                    mUnitStat.ShowPoints(gUnitOpt.mintPoints)
                End If
                If mUnitStat.HasProgress Then
                    ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
                End If
            End If
        Next
        picBox.Invalidate()
        ToDo(False)
    End Sub

    Private Sub CallPPP(ByVal vintIHalf As Integer, ByVal vshoIWin As Short, ByVal veintCT As genuCT, ByVal vblnFirstTime As Boolean)
        Dim intNSent As Integer = 0
        Dim blnHideText As Boolean
        Dim eintGapWizard As clsVP.menuGapWizard
        Dim intNInfo As Integer
        Dim intI As Integer
        Dim intJ As Integer
        Dim intPos As Integer
        Dim intShowTill As Integer
        Dim vpFormat As New clsVPComposeFormat
        Dim sbSum As System.Text.StringBuilder
        Dim strSentMx As String
        Dim strVocMx As String = mHalf(vintIHalf).mstrVocMx

        strSentMx = mHalf(vintIHalf).mstrSentMx
        ' A negative window number composes the half without touching the control block's buttons
        ' or next-sentence positions.
        If vshoIWin >= 0 Then
            If vshoIWin = mshoCcWin(1) Then
                mControlBlock.mintNextSentQ = Integer.MaxValue
            Else
                mControlBlock.mintNextSentA = Integer.MaxValue
            End If
            intNSent = 0
        End If
        ' Only word-block halves have their sentence matrix scanned past mintShowTillSent; any
        ' other block leaves the sentence count at 0.
        If mHalf(vintIHalf).meintBlock = clsAbf.menuBlock.Wrd Then
            If mHalf(vintIHalf).mintShowTillSent >= 0 AndAlso mHalf(vintIHalf).mintShowTillSent < Len(strSentMx) Then
                ' Every position after mintShowTillSent that is not "0" counts as a sentence; the
                ' first one becomes the next-sentence position of the matching window.
                For intPos = mHalf(vintIHalf).mintShowTillSent + 1 To Len(strSentMx)
                    If Mid(strSentMx, intPos, 1) <> "0" Then
                        If vshoIWin = mshoCcWin(1) And mControlBlock.mintNextSentQ = Integer.MaxValue Then
                            mControlBlock.mintNextSentQ = intPos
                        End If
                        If vshoIWin = mshoCcWin(2) And mControlBlock.mintNextSentA = Integer.MaxValue Then
                            mControlBlock.mintNextSentA = intPos
                        End If
                        intNSent += 1
                        If gOptionsOpt.mshoDispSentCon = 2 Then
                            ' Example: "1101" with mintShowTillSent 1 counts positions 2 and 4
                            ' (two sentences, next at 2) and in mode 2 becomes "1404".
                            Mid(strSentMx, intPos, 1) = "4"
                        End If
                    End If
                Next
            End If
            ' Mode 0 hides every sentence, mode 1 keeps only the first mintShowTillSent positions
            ' ("1101" becomes "1000"), mode 3 keeps the matrix but reports no sentences.
            Select Case gOptionsOpt.mshoDispSentCon
                Case 0
                    If Len(strSentMx) > 0 Then
                        strSentMx = New String("0"c, Len(strSentMx))
                    Else
                        strSentMx = ""
                    End If
                Case 1
                    intShowTill = mHalf(vintIHalf).mintShowTillSent
                    If intShowTill >= 0 And intShowTill < Len(strSentMx) Then
                        strSentMx = Strings.Left(strSentMx, intShowTill) & New String("0"c, Len(strSentMx) - intShowTill)
                    End If
                Case 3
                    intNSent = 0
            End Select
        End If
        If vshoIWin >= 0 Then
            If vshoIWin = mshoCcWin(1) Then
                mControlBlock.EnableSentQ(intNSent)
            Else
                mControlBlock.EnableSentA(intNSent, mblnAnswerVisible)
            End If
        End If
        ' Hiding text for this side also forces the audio media symbol on.
        blnHideText = IIfBln(veintCT = genuCT.QU, gUnitOpt.mblnHideTextQU, gUnitOpt.mblnHideTextAN)
        vpFormat.Clear()
        vpFormat.SetLinMainForTrain(mVP(vintIHalf).VEntry, strVocMx, strSentMx)
        vpFormat.SetLinAddForTrain()
        vpFormat.SetLinMediaForTrain(gUnitOpt.mblnHapiUse, IIfBln(veintCT = genuCT.QU, gUnitOpt.mblnShowIPAQU, gUnitOpt.mblnShowIPAAN), gOptionsOpt.mblnShowMedSymbolAud Or blnHideText)
        vpFormat.SetMedStyle(True, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
        ' Translation halves always show solution gaps; other halves show the current state on the
        ' question side and the solution on the answer side.
        If mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation Then
            vpFormat.SetGapStyle(False, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.Block, "", "")
            eintGapWizard = clsVP.menuGapWizard.CreateFillIns
            If veintCT = genuCT.AN Then
                ' The answer side loads fill-ins from the stored pack; only the first composition
                ' creates new ones, later ones reuse the loaded set.
                mVP(vintIHalf).FillIns.FromFillRightPack(mHalf(vintIHalf).mshoLang, mHalf(vintIHalf).mstrFillInPack)
                If Not vblnFirstTime Then
                    eintGapWizard = clsVP.menuGapWizard.UseFillIns
                End If
            End If
            mVP(vintIHalf).Compose(veintCT, vpFormat, eintGapWizard, intNSent, mHalf(vintIHalf).meintCont, blnHideText)
            ' The stored matrices, not the local copy changed above, are passed to TransMatrix.
            mHalf(vintIHalf).mstrTransMx = mVP(vintIHalf).VEntry.TransMatrix(mHalf(vintIHalf).mstrVocMx, mHalf(vintIHalf).mstrSentMx)
        Else
            If veintCT = genuCT.QU Then
                vpFormat.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
            Else
                vpFormat.SetGapStyle(True, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.Block, "", "")
            End If
            eintGapWizard = clsVP.menuGapWizard.CreateFillIns
            If veintCT = genuCT.AN Then
                mVP(vintIHalf).FillIns.FromFillRightPack(mHalf(vintIHalf).mshoLang, mHalf(vintIHalf).mstrFillInPack)
                If Not vblnFirstTime Then
                    eintGapWizard = clsVP.menuGapWizard.UseFillIns
                End If
            End If
            mVP(vintIHalf).Compose(veintCT, vpFormat, eintGapWizard, intNSent, mHalf(vintIHalf).meintCont, blnHideText)
            mHalf(vintIHalf).mstrTransMx = mVP(vintIHalf).VEntry.TransMatrix(mHalf(vintIHalf).mstrVocMx, mHalf(vintIHalf).mstrSentMx)
        End If
        intNInfo = 0
        ' Every pre-print item of kind SymbolInf counts toward the info button of the window.
        For intI = 1 To mVP(vintIHalf).mintNPrePrin
            If mVP(vintIHalf).mPrePrin(intI).meintCont = clsVP.menuCont.SymbolInf Then
                intNInfo += 1
            End If
        Next
        If vshoIWin >= 0 Then
            If vshoIWin = mshoCcWin(1) Then
                mControlBlock.EnableInfoQ(intNInfo)
            Else
                mControlBlock.EnableInfoA(intNInfo, mblnAnswerVisible)
            End If
        End If
        ControlVis()
        sbSum = New System.Text.StringBuilder
        ' The summary joins only visible pre-print items, in order and with no separator.
        For intJ = 1 To mVP(vintIHalf).mintNPrePrin
            If mVP(vintIHalf).mPrePrin(intJ).mblnVisible Then
                sbSum.Append(mVP(vintIHalf).mPrePrin(intJ).mstrText)
            End If
        Next
        mHalf(vintIHalf).mstrSumStr = sbSum.ToString()
    End Sub

End Class
