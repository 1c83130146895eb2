' Builds and shows each screen of a matching exercise in which question halves are linked to
' answer halves, shown as multiple choice, or simply viewed, and it draws the link lines and
' choice markers on top. AskNextVoc fills mHalf, either from screens built up front (view and
' learn modes) or from a single new question set. It then derives mshoPicOfHalf, mintHalfOfPic and
' mshoCorrectLink, sets box visibility and the shared scale limits, and displays every half.
' RestorePictures redraws the same state after scrolling or resizing. ShowLinks dispatches drawing
' by training type. CalcTextNum turns mouse pixels into a picText index for hit-testing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Both stopwatches are reset to zero at the end of every AskNextVoc, so their timing starts
    ''' with each new screen.
    ''' </summary>
    Dim mStopWatchQ As clsStopWatch
    Dim mStopWatchQA As clsStopWatch
    ''' <summary>
    ''' The three base scale limits are copied into mintCurExpMin, mintCurExpNorm and mintCurExpMax
    ''' before each display pass, and may then be lowered by scale equalization.
    ''' </summary>
    Dim mintExpMax As Integer
    Dim mintExpNorm As Integer
    Dim mintExpMin As Integer
    ' Zuordnung-----------------------------------------------------------------------

    Dim mshoThisConAn As Short
    ''' <summary>
    ''' Number of wrong answer halves on the current screen; added to mshoThisConAnR it gives
    ''' mshoThisConAn.
    ''' </summary>
    Dim mshoThisConAnW As Short
    ''' <summary>
    ''' Total halves on the current screen: question halves plus answer halves.
    ''' </summary>
    Dim mshoThisConPic As Short
    ''' <summary>
    ''' Maps a half index (from 1) to the picText slot that shows it; AskNextVoc builds the inverse
    ''' of this table in mintHalfOfPic.
    ''' </summary>
    Dim mshoPicOfHalf() As Short
    ''' <summary>
    ''' Set to True only at the very end of AskNextVoc, once the screen is fully prepared.
    ''' </summary>
    Dim mblnAbfRunning As Boolean
    ''' <summary>
    ''' Per-half flag used only in view mode to say whether the half is shown in general; question
    ''' halves come first, then answer halves starting at mshoThisConQu + 1.
    ''' </summary>
    Dim mblnViewGen() As Boolean
    ''' <summary>
    ''' Last mouse position in pixels, used as the loose end of the rubber-band line that
    ''' ConnectDrawLink draws when the right partner is -2.
    ''' </summary>
    Dim mintMouseX_Px As Integer
    Dim mintMouseY_Px As Integer
    ''' <summary>
    ''' Pen width for finished links; the rubber-band line always uses width 2.
    ''' </summary>
    Dim mintLineWidth As Integer
    ''' <summary>
    ''' Dot centre coordinates; entry 0 is the start point of the rubber-band line.
    ''' </summary>
    Dim mintDotMidX_Px() As Integer
    Dim mintDotMidY_Px() As Integer

#Region "Methoden, übernommen aus ""Lernieren"""
    ''' <summary>
    ''' Gets the halves for the next screen, works out where each half goes and which pairs are
    ''' correct, then displays them. The order matters: placement (mshoPicOfHalf) must be set before
    ''' the correct-link table is built, and the scale limits must be final before each half is
    ''' drawn.
    ''' </summary>
    Private Sub AskNextVoc()
        '------------------------------------------------------------------------------------
        'fragt jeweils neue linke und rechte Hälften. Alle passenden rechten 
        'Hälften werden richtig, die anderen falsch angezeigt und markiert.
        '
        'gebraucht: 
        ' AskNextVocGetQuestions
        ' AskNextVocMakeRightHalves
        ' AskNextVocCreateWrongAnswers
        ' AskNextVocCalcPicOfHalf

        Dim shoI As Short

        Dim intI As Integer
        Dim intJ As Integer
        Dim intK As Integer

        Dim blnWrongAnswers As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim strPicOfHalf As String
        Dim strFillInPack As String
        Dim intPackType As Integer
        Dim strVocMx As String
        Dim strSentMx As String
        Dim blnTestMChoice As Boolean
        Dim strLinkLR As String

        '---------------------------------------------------------------

        MousePointerHourglass()

        ' Media from the previous screen is stopped so it does not keep playing over the new one.
        clsMedia.StopAudio()
        clsMedia.StopVideo()

        If Not f3dControls.Visible Then
            f3dControls.Visible = True
        End If

        ' Hint flags and stored links are cleared for every question slot, index 0 included.
        For shoI = 0 To gUnitOpt.mshoNConQu
            mblnHintGiven(shoI) = False
        Next shoI

        cmdRight.BackColor = gColors(clsColors.menuType.SystemControlCmd)
        cmdWrong.BackColor = gColors(clsColors.menuType.SystemControlCmd)

        For shoI = 0 To gUnitOpt.mshoNConQu
            mshoLinkLR(shoI) = 0
        Next shoI

        gfrmFrame.BookVocID = 0
        gfrmFrame.CorrectVocID = 0


        ' In view mode the whole screen layout is built only on the first call, while mScreens is
        ' still empty.
        If gUnitOpt.meintTrainType = genuTT.View And mScreens.Count = 0 Then
            '--------------------------------------------------------------------------
            'mScreens() enthält noch keine Daten: erster Screen wird angezeigt:
            MousePointerHourglass()
            ' Screens needed to cover all items, rounded up: with 10 items and 4 slots per screen,
            ' Int(9 / 4) + 1 = 3 screens.
            mScreens.Count = Int((gAbfs.Count - 1) / gUnitOpt.mshoNConQu) + 1
            For i = 1 To mScreens.Count
                ' Each screen owns 2 * mshoNConQuR consecutive half-ext entries; with mshoNConQuR
                ' = 4, screen 2 covers entries 9 to 16.
                mScreens.mScreen(i).SetAll(gUnitOpt.mshoNConQuR, _
                                           0, gUnitOpt.mshoNConQuR, 0, _
                                           (i - 1) * 2 * gUnitOpt.mshoNConQuR + 1, i * 2 * gUnitOpt.mshoNConQuR, "")
            Next i
            mHalfExts.Count = 2 * mScreens.Count * gUnitOpt.mshoNConQuR
            For i = 1 To mHalfExts.Count
                With mHalfExts.mHalfExt(i)
                    .Clear()
                    ' -10 marks an entry whose content was never stored; the loop below only
                    ' copies back entries that lack this mark.
                    .mintShowTillSent = -10
                End With
            Next i
            For i = 1 To mScreens.Count
                For j = 1 To gUnitOpt.mshoNConQu
                    ' intI is the left entry and intJ the matching right entry of slot j; each
                    ' points to the other through mintOtherHalfExt.
                    intI = mScreens.mScreen(i).mintHalfExtMin + j - 1
                    intJ = mScreens.mScreen(i).mintHalfExtMin + gUnitOpt.mshoNConQu + j - 1
                    intK = (i - 1) * gUnitOpt.mshoNConQuR + j
                    ' Slots past the last item get item number 0, which means an empty slot: with
                    ' 4 per screen and 10 items, screen 3, slot 3 gives 11, which becomes 0.
                    If intK > gAbfs.Count Then intK = 0
                    With mHalfExts.mHalfExt(intI)
                        .mintAbfNum = intK
                        .mintOtherHalfExt = intJ
                    End With
                    With mHalfExts.mHalfExt(intJ)
                        .mintAbfNum = intK
                        .mintOtherHalfExt = intI
                    End With
                Next j
            Next i

            mExam.intCurTask = 0

            picBox.Invalidate()

            MousePointerDefault()
        End If   'Arbeiten-Betrachten und erster Screen?

        ' In learn mode every screen is generated up front by running the question pipeline
        ' repeatedly until mintAsked reaches the item count.
        If gUnitOpt.mshoLearnMode = 1 And mScreens.Count = 0 Then
            '--------------------------------------------------------------------------
            MousePointerHourglass()
            mshoSolved = 0
            mScreens.Clear()
            mHalfExts.Clear()
            Do While gUnitOpt.mintAsked < gAbfs.Count
                blnWrongAnswers = AskNextVocGetQuestions()
                ' When AskNextVocGetQuestions returns True, the routine stops here, before
                ' anything is displayed.
                If blnWrongAnswers Then Exit Sub
                AskNextVocMakeRightHalves()
                AskNextVocCreateWrongAnswers()
                AskNextVocCalcPicOfHalf()
                'Create a new screen:
                intI = mHalfExts.Count
                ' mHalfExts grows by one entry per half of the new screen, and each half is copied
                ' into its new entry.
                mHalfExts.Count = mHalfExts.Count + mshoThisConPic
                For j = 1 To mshoThisConPic
                    With mHalfExts.mHalfExt(intI + j)
                        .Clear()
                        .CopyFrom(mHalf(j))
                    End With
                Next j
                strPicOfHalf = ""
                For shoI = 1 To gUnitOpt.mshoNConPic
                    ' Placement is stored as a slash-terminated list, e.g. "3/1/2/", and read back
                    ' in the same order when the screen is shown.
                    strPicOfHalf = strPicOfHalf & DataStr(mshoPicOfHalf(shoI)) & "/"
                Next shoI
                mScreens.Add(mshoThisConQuR, mshoThisConQuW, mshoThisConAnR, mshoThisConAnW, intI + 1, mHalfExts.Count, strPicOfHalf)
            Loop
            mintNScreens = mScreens.Count
            ' An empty result means no items are left to practise, so the unit is cancelled
            ' instead of scored.
            If mintNScreens <= 0 Then
                'no wrong items left: quit without score
                MousePointerDefault()
                mmuCancel_Click(mmuCancel, New System.EventArgs())
                Exit Sub
            End If
            mExam.Initialize(mintNScreens, gUnitOpt.meintTrainType, gUnitOpt.mblnExamRunning)
            mExam.intCurTask = 0
            picBox.Invalidate()
            MousePointerDefault()
        End If   'Arbeiten-Lernsystem

        For shoI = 1 To gUnitOpt.mshoNConPic
            mHalf(shoI).Clear()
        Next shoI

        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            ' Both pre-built modes show the screen named by mintNextScreen, clamped into 1 to
            ' mintNScreens.
            mintIScreen = MinMaxInt(mScreens.mintNextScreen, 1, mintNScreens)

            mshoThisConQuR = mScreens.mScreen(mintIScreen).mshoConQuR
            mshoThisConQuW = mScreens.mScreen(mintIScreen).mshoConQuW
            mshoThisConAnR = mScreens.mScreen(mintIScreen).mshoConAnR
            mshoThisConAnW = mScreens.mScreen(mintIScreen).mshoConAnW
            mshoThisConQu = mshoThisConQuR + mshoThisConQuW
            mshoThisConAn = mshoThisConAnR + mshoThisConAnW
            mshoThisConPic = mshoThisConQu + mshoThisConAn

            shoI = 0
            ' Answer halves follow the question halves, so the answer side's index offset equals
            ' the number of question halves.
            mshoHalfAnOffset = mshoThisConQu  'has to be added to HalfOfAN
            For intI = mScreens.mScreen(mintIScreen).mintHalfExtMin To mScreens.mScreen(mintIScreen).mintHalfExtMax
                shoI = shoI + 1
                ' Item numbers above the item count fall back to 0, the empty-half value.
                If mHalfExts.mHalfExt(intI).mintAbfNum <= gAbfs.Count Then
                    mHalf(shoI).mintAbfNum = mHalfExts.mHalfExt(intI).mintAbfNum
                Else
                    mHalf(shoI).mintAbfNum = 0
                End If
                ' The first mshoThisConQu halves are questions and the rest are answers; exactly
                ' one of mintHalfOfQU and mintHalfOfAN is set so AskNextVocMakeHalf knows which
                ' side it is filling.
                If shoI <= mshoThisConQu Then
                    mintHalfOfQU = shoI
                    mintHalfOfAN = 0
                Else
                    mintHalfOfQU = 0
                    mintHalfOfAN = shoI
                End If
                AskNextVocMakeHalf(mHalfExts.mHalfExt(intI).mintAbfNum)
                If mintHalfOfAN > 0 Then
                    If mHalf(mintHalfOfAN).meintCont = clsAbf.menuCont.FormOrGap Then
                        mHalf(mintHalfOfAN).GapContent()
                    End If
                End If
                If mHalfExts.mHalfExt(intI).mintShowTillSent <> -10 Then
                    'use whatever is in the array; but don't overwrite existing strings with empty strings
                    mHalfExts.mHalfExt(intI).CopyTo(mHalf(shoI))
                End If
            Next intI

            ' View mode recomputes placement each time, while learn mode restores the placement
            ' stored when the screen was built.
            If gUnitOpt.meintTrainType = genuTT.View Then
                AskNextVocCalcPicOfHalf()  'Sets mshoPicOfHalf()
            Else
                strPicOfHalf = mScreens.mScreen(mintIScreen).mstrPicOfHalfSum
                For i = 1 To gUnitOpt.mshoNConPic
                    mshoPicOfHalf(i) = DataSho(NextStr(strPicOfHalf, "/"), 0)
                Next i
            End If

            If gUnitOpt.meintTrainType = genuTT.View Then
                'Show all:
                strLinkLR = mScreens.mScreen(mintIScreen).mstrLinkLrSum
                For i = 1 To mshoThisConQu
                    ' A half is shown in general only when mshoViewQA is 1 or 2. The next loop
                    ' then forces the left side on when mshoViewQA >= 1 and the right side on when
                    ' mshoViewQA <= 2. So 3 shows only the left side and 0 shows only the right
                    ' side.
                    mblnViewGen(i) = mshoViewQA = 1 Or mshoViewQA = 2
                    mblnViewGen(mshoThisConQu + i) = mshoViewQA = 1 Or mshoViewQA = 2
                Next i
                For i = 1 To 2 * mshoThisConQu
                    mblnViewNow(i) = mblnViewGen(i)
                Next i
                For i = 1 To mshoThisConQu
                    If (mshoViewQA >= 1) Then mblnViewNow(i) = True
                    If (mshoViewQA <= 2) Then mblnViewNow(mshoThisConQu + i) = True
                Next i
            Else
                strLinkLR = mScreens.mScreen(mintIScreen).mstrLinkLrSum
                ' The links the learner made earlier on this screen are restored from the screen's
                ' slash-separated list, one per question.
                mshoLinkLR(0) = 0
                For i = 1 To mshoThisConQu
                    mshoLinkLR(i) = DataSho(NextStr(strLinkLR, "/"), 0)
                Next i
            End If

            mExam.intCurTask = mintIScreen
            ' The exam overview is painted at once on a temporary Graphics instead of waiting for
            ' the next Paint event.
            Using gPaint As Graphics = picBox.CreateGraphics
                mExam.PaintCurTask(gPaint, picBox, ToolTip1)
            End Using
        Else
            ' Other modes draw a fresh single set of questions, and picBox is invalidated so it
            ' repaints.
            blnWrongAnswers = AskNextVocGetQuestions()
            If blnWrongAnswers Then Exit Sub
            AskNextVocMakeRightHalves()
            AskNextVocCreateWrongAnswers()
            AskNextVocCalcPicOfHalf()  'Sets mshoPicOfHalf()
            picBox.Invalidate()
        End If

        'Hinweis auslösen:
        For shoI = mshoHalfAnOffset + mshoThisConAnR + 1 To mshoHalfAnOffset + mshoThisConAnR + mshoThisConAnW
            If mHalf(shoI).meintCont = clsAbf.menuCont.Translation _
                And mHalf(shoI).mstrFillInPack <> "" Then

                strFillInPack = mHalf(shoI).mstrFillInPack
                intPackType = DataInt(NextStr(strFillInPack, Chr(0)), 0)
                strVocMx = NextStr(strFillInPack, Chr(0))
                intPackType = DataInt(NextStr(strFillInPack, Chr(0)), 0)
                If intPackType = 1 Then
                    strSentMx = NextStr(strFillInPack, Chr(0))
                    If StrBeginsWith(strSentMx, "[sep]") Then
                        intI = InStr(strSentMx, "[/sep]")
                        If intI > 0 Then
                            strSentMx = Mid(strSentMx, intI + Len("[/sep]"))
                        End If
                    End If
                    strFillInPack = NextStr(strFillInPack, Chr(0))
                End If
            End If  'Übersetzung und FillInPack nicht leer?
        Next shoI

        'Transform the correctlink-table into the offset between the half by value.
        For shoI = 1 To gUnitOpt.mshoNConPic
            mintHalfOfPic(shoI) = 0
        Next shoI
        ' Inverts the placement table: if mshoPicOfHalf is (3, 1, 2), then mintHalfOfPic(3) = 1,
        ' mintHalfOfPic(1) = 2 and mintHalfOfPic(2) = 3.
        For shoI = 1 To gUnitOpt.mshoNConPic
            mintHalfOfPic(mshoPicOfHalf(shoI)) = shoI
        Next shoI
        ' The whole table, slots 0 to 40, is cleared so no link from an earlier screen survives.
        For shoI = 0 To 40
            mshoCorrectLink(shoI) = 0
        Next shoI
        ' The correct question i pairs with answer half mshoHalfAnOffset + i, and the pair is
        ' stored both ways by picText index. With offset 4, pictures 2 and 7 for halves 1 and 5
        ' give mshoCorrectLink(2) = 7 and mshoCorrectLink(7) = 2.
        For shoI = 1 To mshoThisConQuR
            mshoCorrectLink(mshoPicOfHalf(shoI)) = mshoPicOfHalf(mshoHalfAnOffset + shoI)
            mshoCorrectLink(mshoPicOfHalf(mshoHalfAnOffset + shoI)) = mshoPicOfHalf(shoI)
        Next shoI

        ' Only learn mode has stored links to draw at this point.
        If gUnitOpt.mshoLearnMode = 1 Then
            ShowLinks()
        End If

        ' Layout is suspended so the many visibility changes below cause one layout pass.
        Me.SuspendLayout()

        'Qus and ans texts visible/invisible:
        For shoI = 1 To gUnitOpt.mshoNConQu
            If gUnitOpt.meintTrainType = genuTT.View Then
                ' In view mode a box can only be hidden here, never shown again, because the new
                ' value is ANDed with its current visibility.
                picText(shoI).Visible = (shoI <= mshoThisConQu) And picText(shoI).Visible
            Else
                picText(shoI).Visible = (shoI <= mshoThisConQu)
            End If

            ' Key labels on the question side are hidden in multiple choice.
            If gUnitOpt.meintTrainType = genuTT.MChoice Then
                lblKeyCode(shoI).Visible = False
            Else
                lblKeyCode(shoI).Visible = (shoI <= mshoThisConQu)
            End If

            ' Scrollbars of unused slots are hidden; those of used slots are left for the display
            ' code to set.
            If shoI > mshoThisConQu Then
                vsbText(shoI).Visible = False
            End If
        Next shoI
        For shoI = 1 To gUnitOpt.mshoNConAn
            If gUnitOpt.meintTrainType = genuTT.View Then
                ' Answer boxes sit at mshoPicAnOffset + index in picText, after the question
                ' boxes.
                picText(mshoPicAnOffset + shoI).Visible = (shoI <= mshoThisConAn) And picText(mshoPicAnOffset + shoI).Visible
            Else
                picText(mshoPicAnOffset + shoI).Visible = (shoI <= mshoThisConAn)
            End If
            lblKeyCode(mshoPicAnOffset + shoI).Visible = (shoI <= mshoThisConAn)
            If shoI > mshoThisConAn Then
                vsbText(mshoPicAnOffset + shoI).Visible = False
            End If
        Next shoI

        Me.ResumeLayout()

        'Sets mintCurExpMin, mintCurExpNorm, and mintCurExpMax:
        mintCurExpMin = mintExpMin
        mintCurExpMax = mintExpMax
        mintCurExpNorm = mintExpNorm
        ' Equalizing lowers the shared maximum to the smallest scale any half needs and makes the
        ' norm equal to it; mode 2 also raises the minimum to match. With a base maximum of 5 and
        ' halves needing 3 and 4, maximum and norm both become 3.
        If gOptionsOpt.mshoEqualizeScale > 0 Then
            For shoI = 1 To mshoThisConPic
                AskNextVocDisplayHalfPrepare(shoI)
                mintCurExpMax = MinInt(mintCurExpMax, mVP(shoI).mintScaleAdd)
                mintCurExpNorm = MinInt(mintCurExpNorm, mintCurExpMax)
            Next shoI
            mintCurExpNorm = mintCurExpMax
            If gOptionsOpt.mshoEqualizeScale = 2 Then mintCurExpMin = mintCurExpNorm
        End If

        For shoI = 1 To mshoThisConPic
            ' Each half is prepared again now that the shared limits are final, and only then
            ' drawn.
            AskNextVocDisplayHalfPrepare(shoI)
            AskNextVocDisplayHalf(shoI)
        Next shoI

        ' No half is left active after the screen is built.
        mintHalfOfQU = 0
        mintHalfOfAN = 0

        mControlBlock.DisableInfo()
        mControlBlock.DisableSent()
        mControlBlock.EnableRecord(True)
        mControlBlock.EnableReplay(False)
        mStopWatchQ.SWSet(0)
        mStopWatchQA.SWSet(0)

        If gUnitOpt.meintTrainType = genuTT.MChoice And Not (gUnitOpt.mshoLearnMode = 1) Then
            For shoI = 1 To mLearnSys.mintNBox
                blnTestMChoice = shoI = System.Math.Abs(gAbfs.mAbf(mHalf(1).mintAbfNum).mintBox)
            Next shoI
        End If

        'Beim Starten chapter und title  eines abf's anzeigen:
        CallShowChapter()

        ControlVis()

        If gUnitOpt.meintTrainType = genuTT.View Then
            ViewVisibles()
        End If

        ' In multiple choice, the first media item of the question half is played when that half
        ' is a translation.
        If gUnitOpt.meintTrainType = genuTT.MChoice Then
            If mHalf(1).meintCont = clsAbf.menuCont.Translation Then
                clsMedia.PlayFirstMx3(gVF, mVP(1), mHalf(1).mshoLang, genuCT.QU, mHalf(1).mstrVocMx, mHalf(1).mstrSentMx, False, False, True, mHalf(1).meintCont)
            End If
        End If

        ' If no display area is visible, picBox is shown according to the user option.
        If Not (picBox.Visible Or picAvi.Visible Or imgBitmap.Visible Or rtfDisplay.Visible) Then
            picBox.Visible = gOptionsOpt.mblnShowBox
            If picBox.Visible Then
                picBox.BringToFront()
            End If
        End If

        ' Clears any link the user had started dragging on the previous screen.
        mshoLinkFrom = 0
        mshoLinkTo = 0

        mblnAbfRunning = True

        If gUnitOpt.meintTrainType = genuTT.Connect Then
            ' In connect mode the hint button appears except during learn mode outside an exam,
            ' and the correct-link checkbox appears only in learn mode outside an exam.
            cmdHint.Visible = Not gUnitOpt.mshoLearnMode = 1 Or gUnitOpt.mblnExamRunning
            chkShowCorrLink.Visible = gUnitOpt.mshoLearnMode = 1 And Not gUnitOpt.mblnExamRunning
        Else
            cmdHint.Visible = False
            chkShowCorrLink.Visible = False
        End If
        If Not gUnitOpt.mshoLearnMode = 1 Then mshoSolved = 0
        AutoSaveCheck()
        MousePointerDefault()
    End Sub
    ''' <summary>
    ''' Redraws the current screen after scrolling or resizing. Active halves are saved first and
    ''' reactivated last, so focus survives the rebuild. Scale equalization is repeated with the
    ''' same rules as in AskNextVoc.
    ''' </summary>
    Private Sub RestorePictures()
        '--------------------------------------------------------------------------------
        'After scrolling or resizing, QU und AN
        'werden neu kopiert und reskaliert.

        Dim shoIHalf As Short
        Dim shoIPicOfHalf As Short
        Dim singThisScrollValue As Single
        MousePointerHourglass()
        PreserveHalf(mintHalfOfQU)
        PreserveHalf(mintHalfOfAN)

        Positions()
        gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)

        ShowLinks()

        'Equal scale:
        mintCurExpMin = mintExpMin
        mintCurExpMax = mintExpMax
        mintCurExpNorm = mintExpNorm
        If gOptionsOpt.mshoEqualizeScale > 0 Then
            For shoIHalf = 1 To mshoThisConPic
                RestorePicturesDisplayHalfPrepare(shoIHalf)
                mintCurExpMax = MinInt(mintCurExpMax, mVP(shoIHalf).mintScaleAdd)
                mintCurExpNorm = MinInt(mintCurExpNorm, mintCurExpMax)
            Next shoIHalf
            mintCurExpNorm = mintCurExpMax
            If gOptionsOpt.mshoEqualizeScale = 2 Then mintCurExpMin = mintCurExpNorm
        End If

        'Show vocs newly:
        For shoIHalf = 1 To mshoThisConPic
            RestorePicturesDisplayHalfPrepare(shoIHalf)
            shoIPicOfHalf = mshoPicOfHalf(shoIHalf)
            singThisScrollValue = 0
            ' The scroll position is kept as a fraction of the highest value the user can reach,
            ' Maximum - LargeChange + 1. With Maximum 100 and LargeChange 10, Value 91 gives 1.0;
            ' a hidden scrollbar gives 0.
            If vsbText(shoIPicOfHalf).Visible Then singThisScrollValue = vsbText(shoIPicOfHalf).Value / (vsbText(shoIPicOfHalf).Maximum - vsbText(shoIPicOfHalf).LargeChange + 1)
            mVP(shoIHalf).MakeVsbText(vsbText(shoIPicOfHalf), singThisScrollValue)
            PrintVoc(shoIHalf, shoIPicOfHalf, False)
            PreserveHalf(shoIHalf)
        Next shoIHalf

        ActivateHalf(mintHalfOfQU, True)
        ActivateHalf(mintHalfOfAN, True)
        MousePointerDefault()
    End Sub
    ''' <summary>
    ''' Draws the links or choice markers for the current training type. In learn mode it also
    ''' updates the screen's progress.
    ''' </summary>
    Private Sub ShowLinks()
        Select Case gUnitOpt.meintTrainType
            Case genuTT.Connect
                ConnectDraw(False, False)
            Case genuTT.MChoice
                ' mshoSolved 0 shows only the current selection. In state 2 a correct choice turns
                ' green-type "right", and a wrong one shows the correct answer as "corrected" plus
                ' the user's pick as "wrong" when there was one.
                Select Case mshoSolved
                    Case 0
                        MChoiceDrawDot(0, mshoLinkLR(1), 1)
                    Case 2
                        If IsCorrectLink(1) Then
                            MChoiceDrawDot(1, mshoLinkLR(1), 3)
                            MChoiceDrawDot(0, 0, 0)
                        Else
                            MChoiceDrawDot(1, mshoCorrectLink(1), 5)
                            If mshoLinkLR(1) > 0 Then
                                MChoiceDrawDot(0, mshoLinkLR(1), 4)
                            End If
                        End If
                End Select
        End Select
        If gUnitOpt.mshoLearnMode = 1 And Not gUnitOpt.meintTrainType = genuTT.View Then
            Dim intGood As Integer
            Dim shoI As Short
            intGood = 0
            For shoI = 1 To mshoThisConQu
                If mshoLinkLR(shoI) > 0 Then intGood = intGood + 1
            Next shoI

            ' Progress is the share of linked questions, rounded and clamped. With 3 of 4 correct
            ' questions linked, Int(75 + 0.5) = 75; 5 links against 4 would give 125 and be capped
            ' at 100.
            mScreens.mScreen(mintIScreen).mshoProgress = _
                                   MinMaxSho(Int(intGood / mshoThisConQuR * 100 + 0.5), 0, 100)

            ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
        End If
    End Sub
    ''' <summary>
    ''' Draws one link on g. A real link runs from the right edge of the question column to the left
    ''' edge of the answer column, between the vertical centres of the two boxes. A right partner of
    ''' -2 instead draws the thin rubber-band line from dot 0 to the mouse.
    ''' </summary>
    Private Sub ConnectDrawLink(ByVal g As Graphics, ByVal vshoLinkLeft As Short, ByVal vshoLinkRight As Short, ByVal vcolLinkCol As Color)
        'draws link between vshoLinkLeft and
        'vshoLinkRight. vshoLinkRight = -2 means: draw from dot 0 to the mouse
        Dim vcolLink As System.Drawing.Color
        Dim vintLinkWidth As Integer
        Dim vintX1 As Integer
        Dim vintX2 As Integer
        Dim vintY1 As Integer
        Dim vintY2 As Integer
        If vshoLinkRight = -2 Then
            vcolLink = gColors(clsColors.menuType.ConnectLinMove)
            vintLinkWidth = 2
            vintX1 = mintDotMidX_Px(0)
            vintY1 = mintDotMidY_Px(0)
            vintX2 = mintMouseX_Px
            vintY2 = mintMouseY_Px
        Else
            ' A zero on either side means there is no link to draw.
            If vshoLinkLeft = 0 Or vshoLinkRight = 0 Then
                Exit Sub
            End If
            vcolLink = vcolLinkCol
            vintLinkWidth = mintLineWidth
            vintX1 = picText(1).Left + picText(1).Width
            vintX2 = picText(mshoPicAnOffset + 1).Left
            vintY1 = picText(vshoLinkLeft).Top + picText(vshoLinkLeft).Height \ 2
            vintY2 = picText(vshoLinkRight).Top + picText(vshoLinkRight).Height \ 2
        End If

        Using penLink As New Pen(vcolLink, vintLinkWidth)
            ' Positions are in form coordinates, so picConnect's offset is subtracted to draw in
            ' the coordinate space of the surface g paints on.
            g.DrawLine(penLink, _
                                vintX1 - picConnect.Left, _
                                vintY1 - picConnect.Top, _
                                vintX2 - picConnect.Left, _
                                vintY2 - picConnect.Top)
        End Using
    End Sub
    ''' <summary>
    ''' Shows a coloured label behind the answer box at vintDotPos, 4 scaled pixels larger on every
    ''' side, so it appears as a frame in the dot type's colour.
    ''' </summary>
    Private Sub MChoiceDrawDot(ByVal vshoIDot As Short, ByVal vintDotPos As Integer, ByVal vshoThisDotType As Short)
        'vshoThisDotType: 3: right, 4: wrong, 5: corrected, otherwise: selected
        'vintDotPos = 0: the dot is hidden

        '-----------------------------------------------------------------------------

        Dim blnDotVis As Boolean
        Dim colDot As System.Drawing.Color
        Dim intBy2 As Integer
        Dim intBy1 As Integer
        If vintDotPos = 0 Then
            lblShpMC(vshoIDot).Visible = False
            Exit Sub
        End If

        blnDotVis = True

        Select Case vshoThisDotType
            Case 3
                colDot = gColors(clsColors.menuType.MChoiceRight)
            Case 4
                colDot = gColors(clsColors.menuType.MChoiceWrong)
            Case 5
                colDot = gColors(clsColors.menuType.MChoiceCorrected)
            Case Else
                colDot = gColors(clsColors.menuType.MChoiceSelected)
                ' A plain selection marker stays hidden unless an exam is running in learn mode;
                ' result types 3 to 5 are always shown.
                blnDotVis = 0 Or (gUnitOpt.mshoLearnMode = 1 And gUnitOpt.mblnExamRunning)
        End Select

        If blnDotVis Then
            intBy2 = Pix(4)
            intBy1 = Pix(4)
            lblShpMC(vshoIDot).SetBounds(picText(vintDotPos).Left - intBy2, picText(vintDotPos).Top - intBy1, picText(vintDotPos).Width + 2 * intBy2 + Pix(1), picText(vintDotPos).Height + 2 * intBy1 + Pix(1))

            ' BackColor is set only when it differs, so no repaint is triggered when the colour is
            ' unchanged.
            If Not colDot.Equals(lblShpMC(vshoIDot).BackColor) Then
                lblShpMC(vshoIDot).BackColor = colDot
            End If

            lblShpMC(vshoIDot).SendToBack()
            lblShpMC(vshoIDot).Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Hit-tests a point in form pixels against the visible text boxes, using a different rule for
    ''' each training type.
    ''' </summary>
    Private Function CalcTextNum(ByVal vintX_Px As Integer, ByVal vintY_Px As Integer, ByVal vblnForMouseDown As Boolean) As Short
        'returns: index of the picText containing (x, y), or 0 (meaning "nothing").

        Dim blnLeftPartner As Boolean
        Dim intStreetPos As Integer
        Dim intMuddleBetween As Integer
        Dim shoStreetOffset As Short
        Dim shoLeftPartner As Short
        Dim shoLine1 As Short
        Dim shoLineMax As Short
        Dim shoI As Short

        'initialize result, in case of failure in For statements etc.
        CalcTextNum = 0

        Select Case gUnitOpt.meintTrainType
            Case genuTT.MChoice
                ' In multiple choice, any point left of an answer box and within its vertical band
                ' selects that answer, so clicks on the question side land on a row.
                For CalcTextNum = mshoPicAnOffset + 1 To mshoPicAnOffset + mshoThisConAn
                    If (vintX_Px < picText(CalcTextNum).Left) And _
                        (vintY_Px >= picText(CalcTextNum).Top) And _
                        (vintY_Px < picText(CalcTextNum).Top + picText(CalcTextNum).Height) Then
                        Exit Function
                    End If
                Next CalcTextNum
                ' A loop that finds nothing leaves the counter past its end value, so it is reset
                ' to 0.
                CalcTextNum = 0

            Case genuTT.Connect
                ' With no link started, only the gap between the columns counts. Once a link is
                ' started, the whole width from the left column to the right edge of the answer
                ' column counts.
                blnLeftPartner = _
                               (mshoLinkFrom <= 0) And (vintX_Px > picText(1).Left + picText(1).Width) And (vintX_Px < picText(mshoPicAnOffset + 1).Left) Or _
                                mshoLinkFrom > 0 And ((vintX_Px >= picText(1).Left) And (vintX_Px <= picText(mshoPicAnOffset + 1).Left + picText(mshoPicAnOffset + 1).Width))
                If (blnLeftPartner And _
                    (vintY_Px >= MinInt(picText(1).Top, picText(mshoPicAnOffset + 1).Top) And _
                     vintY_Px <= MaxInt(picText(mshoThisConQu).Top + picText(mshoThisConQu).Height, picText(gUnitOpt.mshoNConPic).Top + picText(gUnitOpt.mshoNConPic).Height))) Then
                    'links:
                    'Calculate which pic of the street is selected:
                    If (vintX_Px - (picText(1).Left + picText(1).Width)) < (picText(mshoPicAnOffset + 1).Left - vintX_Px) Then
                        shoStreetOffset = 0
                        shoLeftPartner = 1
                        shoLine1 = 2
                        shoLineMax = mshoThisConQu
                    Else
                        shoStreetOffset = mshoPicAnOffset
                        shoLeftPartner = mshoPicAnOffset + 1
                        shoLine1 = mshoPicAnOffset + 2
                        shoLineMax = mshoThisConAn
                    End If
                    intStreetPos = picText(shoLine1).Top - picText(shoLeftPartner).Top
                    intMuddleBetween = picText(shoLeftPartner).Top + picText(shoLeftPartner).Height \ 2
                    ' The row comes from the distance to the first box's centre divided by the row
                    ' pitch, rounded. With the centre at 120, pitch 50 and y = 175, Int(1.1 + 0.5)
                    ' + 1 = 2.
                    CalcTextNum = Int((vintY_Px - intMuddleBetween) / intStreetPos + 0.5) + 1
                    CalcTextNum = MinMaxSho(CalcTextNum, 1, shoLineMax)
                    If CalcTextNum <> 0 Then
                        CalcTextNum = CalcTextNum + shoStreetOffset
                    End If
                End If

            Case genuTT.View
                ' View mode returns the first box whose rectangle contains the point; right and
                ' bottom edges are excluded.
                For shoI = 1 To mshoThisConPic
                    If ((picText(shoI).Left <= vintX_Px) And (picText(shoI).Top <= vintY_Px) And (vintX_Px < picText(shoI).Left + picText(shoI).Width) And (vintY_Px < picText(shoI).Top + picText(shoI).Height)) Then
                        CalcTextNum = shoI
                        Exit For
                    End If
                Next shoI
        End Select
    End Function

#End Region
End Class
