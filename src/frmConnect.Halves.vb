Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs for both key down and key up (vblnKeyDown). Each configured shortcut slot k in
    ''' gOptionsOpt is a key code plus a modifier value. Integer-dividing KeyData by &amp;H10000
    ''' leaves only the modifier bits: Shift=1, Control=2, Alt=4. For example, Ctrl+Shift+F5 gives
    ''' KeyData &amp;H30074, and dividing yields 3.
    ''' </summary>
    Private Sub KeyCommand(ByVal e As KeyEventArgs, ByVal vblnKeyDown As Boolean)
        Dim k As Short
        Dim hshoKeyShift As Short
        Dim blnCouldClick As Boolean


        hshoKeyShift = CShort(e.KeyData \ &H10000)

        ' Slot 17 is checked on both down and up so that holding the key acts like holding the
        ' mouse on cmdRecord. The key-down event raises MouseDown and the key-up event raises
        ' MouseUp.
        If CShort(e.KeyCode) = gOptionsOpt.mshoKey(17) And hshoKeyShift = gOptionsOpt.mshoKeyShift(17) Then
            If modCommonControl.IsClickable(cmdRecord) Then
                If vblnKeyDown Then
                    cmdRecord_MouseDown(cmdRecord, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 0, 0, 0, 0))
                Else
                    cmdRecord_MouseUp(cmdRecord, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 0, 0, 0, 0))
                End If
                e.Handled = True
            End If
        End If

        ' Every other shortcut acts only on key down; key up ends here.
        If Not vblnKeyDown Then Exit Sub

        ' blnCouldClick is set True and not changed later in this method, so the tests that
        ' include it depend only on IsClickable.
        blnCouldClick = True
        ' Scans slots 1 to 18 in order. The first slot whose key and modifiers both match is used
        ' and Exit For stops the scan, so if two slots share a key, only the lower-numbered one
        ' acts. Slot 17 still matches here but does nothing, since it was handled above.
        For k = 1 To 18
            If CShort(e.KeyCode) = gOptionsOpt.mshoKey(CShort(k)) And hshoKeyShift = gOptionsOpt.mshoKeyShift(CShort(k)) Then
                Select Case k
                    Case 1 'Solve:
                        If modCommonControl.IsClickable(cmdSolve) Then
                            cmdSolve_Click(cmdSolve, New EventArgs)
                            e.Handled = True
                        End If
                    Case 2 'Wrong:
                        If blnCouldClick And modCommonControl.IsClickable(cmdWrong) Then
                            cmdWrong_Click(cmdWrong, New EventArgs)
                            e.Handled = True
                        End If
                    Case 3 'Right:
                        If blnCouldClick And modCommonControl.IsClickable(cmdRight) Then
                            cmdRight_Click(cmdRight, New EventArgs)
                            e.Handled = True
                        End If
                    Case 4 'Learned:
                        If blnCouldClick And modCommonControl.IsClickable(cmdLearned) Then
                            cmdLearned_Click(cmdLearned, New EventArgs)
                            e.Handled = True
                        End If

                    Case 5 'Solve2:
                        If modCommonControl.IsClickable(cmdSolve2) Then
                            cmdSolve2_Click(cmdSolve2, New EventArgs)
                            e.Handled = True
                        End If
                    Case 6 'Wrong2:
                        If blnCouldClick And modCommonControl.IsClickable(cmdWrong2) Then
                            cmdWrong2_Click(cmdWrong2, New EventArgs)
                            e.Handled = True
                        End If
                    Case 7 'Right2:
                        If blnCouldClick And modCommonControl.IsClickable(cmdRight2) Then
                            cmdRight2_Click(cmdRight2, New EventArgs)
                            e.Handled = True
                        End If
                    Case 8 'Learned2:
                        If blnCouldClick And modCommonControl.IsClickable(cmdLearned2) Then
                            cmdLearned2_Click(cmdLearned2, New EventArgs)
                            e.Handled = True
                        End If


                    Case 9 'AddInfo0:
                        If modCommonControl.IsClickable(cmdAddInfo(0)) Then
                            cmdAddInfo_Click(cmdAddInfo(0), New EventArgs)
                            e.Handled = True
                        End If
                    Case 10 'AddInfo1:
                        If modCommonControl.IsClickable(cmdAddInfo(1)) Then
                            cmdAddInfo_Click(cmdAddInfo(1), New EventArgs)
                            e.Handled = True
                        End If
                    Case 11 'AddSent0:
                        If modCommonControl.IsClickable(cmdAddSent(0)) Then
                            cmdAddSent_Click(cmdAddSent(0), New EventArgs)
                            e.Handled = True
                        End If
                    Case 12 'AddSent1:
                        If modCommonControl.IsClickable(cmdAddSent(1)) Then
                            cmdAddSent_Click(cmdAddSent(1), New EventArgs)
                            e.Handled = True
                        End If
                    Case 13 'AddInfo2:
                        If modCommonControl.IsClickable(cmdAddInfo(2)) Then
                            cmdAddInfo_Click(cmdAddInfo(2), New EventArgs)
                            e.Handled = True
                        End If
                    Case 14 'AddInfo3:
                        If modCommonControl.IsClickable(cmdAddInfo(3)) Then
                            cmdAddInfo_Click(cmdAddInfo(3), New EventArgs)
                            e.Handled = True
                        End If
                    Case 15 'AddSent2:
                        If modCommonControl.IsClickable(cmdAddSent(2)) Then
                            cmdAddSent_Click(cmdAddSent(2), New EventArgs)
                            e.Handled = True
                        End If
                    Case 16 'AddSent3:
                        If modCommonControl.IsClickable(cmdAddSent(3)) Then
                            cmdAddSent_Click(cmdAddSent(3), New EventArgs)
                            e.Handled = True
                        End If

                    Case 17 'Record:
                        'See above

                    Case 18 'Replay:
                        If modCommonControl.IsClickable(cmdReplay) Then
                            cmdReplay_Click(cmdReplay, New EventArgs)
                            e.Handled = True
                        End If
                End Select
                Exit For
            End If
        Next k

        ' Shift plus a digit from 0 to mintNBox+1, with no Ctrl or Alt, puts the item into that
        ' box. With mintNBox = 5, Shift+0 through Shift+6 are accepted, and the digit's value
        ' (KeyCode minus D0) is the box number.
        If blnCouldClick AndAlso (e.KeyCode >= System.Windows.Forms.Keys.D0 And e.KeyCode <= System.Windows.Forms.Keys.D0 + mLearnSys.mintNBox + 1 And e.Shift And Not e.Control And Not e.Alt) Then
            PutIntoBox(CShort(e.KeyCode - System.Windows.Forms.Keys.D0))
            e.Handled = True
        End If

        ' An unmodified Return acts as Solve whenever cmdSolve is clickable, independent of the
        ' configured slots.
        If (e.KeyCode = System.Windows.Forms.Keys.Return And Not e.Shift And Not e.Control And Not e.Alt) Then
            If modCommonControl.IsClickable(cmdSolve) Then
                cmdSolve_Click(cmdSolve, New EventArgs)
                e.Handled = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the statistics area from scratch for the current mode. It recolours labels 1 to 5,
    ''' clears mUnitStat, adds the fields that fit the training type and exam state, and sets the
    ''' navigation button captions and tooltips. If vblnRefreshLbls is set, it also writes the
    ''' current values into those fields.
    ''' </summary>
    Private Sub MakeLblInfoCapts(ByVal vblnRefreshLbls As Boolean)
        Dim k As Short
        Dim blnHasTimeCopy As Boolean
        Dim blnHasProgress(5) As Boolean
        Dim strWhatSum As String
        Dim strSolveTyped As String


        strSolveTyped = ""
        strWhatSum = ""
        For k = 1 To 5
            lblInfo(k).BackColor = gOptionsOpt.ColOfStatBg
            lblInfo(k).ForeColor = gColors(clsColors.menuType.SystemControlText)
            lblInfo(k).TextAlign = ContentAlignment.TopRight
        Next k


        ' The time-copy flag is read before Reset and applied again after Show, so it is kept
        ' across the rebuild.
        blnHasTimeCopy = mUnitStat.HasTimeCopy
        mUnitStat.Reset()
        ToolTip1.SetToolTip(cmdRight, "")
        ToolTip1.SetToolTip(cmdWrong, "")

        ' View training or learn mode 1 turns the buttons into navigation: previous/next plus
        ' jumps to incomplete or wrong tasks. Otherwise they stay the Right/Wrong/Learned/Solution
        ' controls of normal learning.
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            If gUnitOpt.mblnExamRunning Or gUnitOpt.meintTrainType = genuTT.View Then 'Kollision mit tmrExam_Tick
                mUnitStat.AddProgress()
                If gUnitOpt.mblnExamRunning And gUnitOpt.mblnTimeUse Then
                    mUnitStat.AddSpeed()
                    mUnitStat.AddTime()
                End If
                cmdRight.Text = Tx("~1 ->", Ty("Ü&brig§00202§"))
                ToolTip1.SetToolTip(cmdRight, Ty("Springt zur nächsten unvollständig bearbeiteten Aufgabe§00203§"))
                cmdWrong.Text = Tx("<- ~1", Ty("Üb&rig§00204§"))
                ToolTip1.SetToolTip(cmdWrong, Ty("Springt zur vorigen unvollständig bearbeiteten Aufgabe§00205§"))

                cmdLearned.Text = Ty("&Voriges§00206§")
                cmdSolve.Text = Ty("&Nächstes§00207§")
            Else
                mUnitStat.AddProgress()
                mUnitStat.AddPoints()
                ' This branch is reached only when the training type is not View, so the mark
                ' field is always added here.
                If gUnitOpt.meintTrainType <> genuTT.View Then mUnitStat.AddMark()
                cmdRight.Text = Tx("~1 ->", Ty("&Falsch§00208§"))
                ToolTip1.SetToolTip(cmdRight, Ty("Springt zur nächsten falsch beantworteten Aufgabe§00209§"))
                cmdWrong.Text = Tx("<- ~1", Ty("F&alsch§00210§"))
                ToolTip1.SetToolTip(cmdWrong, Ty("Springt zur vorigen falsch beantworteten Aufgabe§00211§"))

                cmdLearned.Text = Ty("&Voriges§00212§")
                cmdSolve.Text = Ty("&Nächstes§00213§")
            End If

            ' Both navigation variants enable all four buttons.
            EnableRightWrongLearned(True)
            EnableSolve(True)
        Else
            mUnitStat.AddProgress()
            If gUnitOpt.meintTrainType <> genuTT.View Then mUnitStat.AddPoints()
            If gUnitOpt.mblnTimeUse And gUnitOpt.mblnExamRunning Then
                mUnitStat.AddTime()
                mUnitStat.AddSpeed()
            End If

            ' mstrSolveText is assigned only in the normal-learning branch; the navigation
            ' branches leave it unchanged.
            mstrSolveText = Ty("&Lösung§00214§")
            cmdRight.Text = Ty("&Richtig§00215§")
            cmdWrong.Text = Ty("&Falsch§00216§")

            cmdLearned.Text = gGraphStyleLearn.LearnedCapt(True)
            cmdSolve.Text = Ty("&Lösung§00217§")
        End If

        ' Show lays out only the fields added above, taking the six captions in a fixed order:
        ' processed, points, rating, remaining time, speed, total.
        mUnitStat.Show(ToolTip1, Ty("Bearbeitet§00218§"), Ty("Punkte§00219§"), _
                        Ty("Bewertung§00220§"), Ty("Restzeit§00221§"), _
                        Ty("Arbeitstempo§00222§"), Ty("Gesamtwertung§00223§"))

        If blnHasTimeCopy Then mUnitStat.TimeCopySet()

        ' Values are written only for fields that exist after the rebuild, so a field left out
        ' above stays empty.
        If vblnRefreshLbls Then
            If mUnitStat.HasProgress Then ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
            If mUnitStat.HasPoints Then mUnitStat.ShowPoints(gUnitOpt.mintPoints)
            If mUnitStat.HasPerCent Then ShowPercent()
            If mUnitStat.HasMark Then mUnitStat.ShowMark(gNotify.ExamResult_mintExamMark)
        End If

    End Sub

    ''' <summary>
    ''' Does no drawing itself. It clears the "cleared" flag of the half's picture and invalidates
    ''' that picture, so the text is drawn by the picture's paint handling on the next repaint.
    ''' </summary>
    Private Sub PrintVoc(ByVal vintIHalf As Int32, _
                            ByVal vshoIPic As Short, _
                            ByVal vblnUseRefresh As Boolean)

        mblnPicTextClear(mshoPicOfHalf(vintIHalf)) = False
        picText(mshoPicOfHalf(vintIHalf)).Invalidate()

    End Sub

    ''' <summary>
    ''' Makes a half the active question or answer. When vblnCalcAnew is False, the state of the
    ''' previously active halves is saved first and only the active-half bookkeeping changes. When
    ''' it is True, a fresh entry is built from the half's language, text and saved info, then laid
    ''' out to fit its picture.
    ''' </summary>
    Private Sub ActivateHalf(ByVal vintIHalf As Int32, _
                            ByVal vblnCalcAnew As Boolean)

        'Fehlbed. vintIHalf = 0:
        If Not vblnCalcAnew Then
            PreserveHalf(mintHalfOfQU)
            PreserveHalf(mintHalfOfAN)
        End If


        Dim blnTranslate As Boolean
        Dim uct As genuCT
        Dim shoIPic As Short
        Dim shoIWin As Short
        Dim shoPicQA As Short

        ' GetValues takes the index ByRef, so an out-of-range half sets this local copy to 0 and
        ' the next test exits.
        GetValues(vintIHalf, shoIPic, uct, shoIWin, shoPicQA)

        'fehlbed. picName = 0
        If vintIHalf = 0 Then Exit Sub

        ' The frame's book and correction IDs follow the task of the half being activated, and are
        ' set before the early exits below.
        gfrmFrame.BookVocID = gAbfs.mAbf(mHalf(vintIHalf).mintAbfNum).mintVocID
        gfrmFrame.CorrectVocID = gAbfs.mAbf(mHalf(vintIHalf).mintAbfNum).mintVocID

        ' Only one question half and one answer half are active at a time. Reactivating the same
        ' half without a recalculation returns early.
        Select Case uct
            Case genuCT.QU
                If mintHalfOfQU = vintIHalf And Not vblnCalcAnew Then Exit Sub
                mintHalfOfQU = vintIHalf
            Case genuCT.AN


                If mintHalfOfAN = vintIHalf And Not vblnCalcAnew Then Exit Sub
                mintHalfOfAN = vintIHalf
        End Select

        'Fehlbed. beide nicht vblnCalcAnew, gleiche IHalf:
        If Not vblnCalcAnew Then Exit Sub


        mVP(vintIHalf).VEntry = New clsVEntry(mHalf(vintIHalf).mshoLang, _
                                                mHalf(vintIHalf).mstrText, _
                                                True, True, True, True, gVF, -1, False, gUnitOpt.mstrHapiInitSum)

        ' The info text saved by PreserveHalf is copied into the new entry, so rebuilding does not
        ' lose it.
        mVP(vintIHalf).VEntry.InfoMx = mHalf(vintIHalf).mstrInfoMx

        mVP(vintIHalf).FillIns = New clsFillIns


        mblnAnswerVisible = True
        CallPPP(vintIHalf, shoIWin, uct, False)
        blnTranslate = (mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation)

        ' Using disposes the Graphics returned by CreateGraphics. The layout width is the client
        ' width minus the inset on both sides for the question (0) or answer (1) side. For
        ' example, width 400 with a 6-pixel inset gives 388.
        Using gra As System.Drawing.Graphics = picText(shoIPic).CreateGraphics
            mVP(vintIHalf).Layout(gra, uct, _
                                        picText(shoIPic).ClientRectangle.Width - 2 * mintInsetX_Px(shoPicQA), _
                                        picText(shoIPic).ClientRectangle.Height - 2 * mintInsetY_Px(shoPicQA), _
                                        mshoScAlX(uct), mshoScAlY(uct), _
                                        mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, _
                                        gVF.Stys.msngParaFact(3), Not blnTranslate, False, _
                                        gColors, 1.0!, 1.0!)
        End Using

        mVP(vintIHalf).mblnVsbMade = True


    End Sub

    ''' <summary>
    ''' Index 0 means no half is active, and a half without an entry has nothing to save. Otherwise
    ''' its info text and vertical scroll position are stored in mHalf.
    ''' </summary>
    Private Sub PreserveHalf(ByVal vintIHalf As Int32)
        If vintIHalf > 0 AndAlso mVP(vintIHalf).VEntry IsNot Nothing Then
            mHalf(vintIHalf).mstrInfoMx = mVP(vintIHalf).VEntry.InfoMx
            mHalf(vintIHalf).mintVsbValue = vsbText(mshoPicOfHalf(vintIHalf)).Value
        End If
    End Sub

    ''' <summary>
    ''' Classifies a half slot. Slots 1..mshoThisConQu are questions, using window mshoCcWin(1) and
    ''' inset index 0. Higher slots up to mshoThisConPic are answers, using mshoCcWin(2) and inset
    ''' index 1. For example, with 4 questions and mshoThisConPic = 8, slot 6 is an answer with
    ''' inset index 1.
    ''' </summary>
    Private Sub GetValues(ByRef rintIHalf As Int32, _
                            ByRef rshoIPic As Short, _
                            ByRef reintCT As genuCT, _
                            ByRef rshoIWin As Short, _
                            ByRef rshoPicQA As Short)

        ' Invalid slots return all zeros and Irrelevant, and reset the caller's index to 0 as
        ' well.
        If rintIHalf <= 0 Or rintIHalf > mshoThisConPic Then
            rintIHalf = 0
            rshoIPic = 0
            reintCT = genuCT.Irrelevant
            rshoIWin = 0
            rshoPicQA = 0
            Exit Sub
        End If

        rshoIPic = mshoPicOfHalf(rintIHalf)

        If rintIHalf <= mshoThisConQu Then
            reintCT = genuCT.QU
            rshoIWin = mshoCcWin(1)
            rshoPicQA = 0
        Else
            reintCT = genuCT.AN
            rshoIWin = mshoCcWin(2)
            rshoPicQA = 1
        End If


    End Sub

    ''' <summary>
    ''' Lays out an existing half again and rebuilds its scroll bar at a chosen relative position.
    ''' It then optionally requests a repaint through PrintVoc.
    ''' </summary>
    Private Sub CalcVP(ByVal vintIHalf As Int32, _
                        ByVal vblnCallPrintVoc As Boolean, _
                        ByVal vshoVsbPosition As Short)
                  '0: left; 1: right; other: calculate
        If vintIHalf = 0 Or vintIHalf > mshoThisConPic Then Exit Sub

        Dim blnTranslate As Boolean
        Dim uct As genuCT
        Dim shoIPic As Short
        Dim shoIWin As Short
        Dim shoPicQA As Short

        GetValues(vintIHalf, shoIPic, uct, shoIWin, shoPicQA)


        Dim sngVsbRel As Single

        Select Case vshoVsbPosition
            Case 0
                sngVsbRel = 0 'All to left
            Case 1
                sngVsbRel = 1 'All to right
            Case Else
                sngVsbRel = 0 'At least to left for no vsb
                If mVP(vintIHalf).mblnUseVsb Then
                    ' A WinForms scroll bar can reach at most Maximum - LargeChange + 1, so this
                    ' gives a fraction from 0 to 1. For example, with Maximum 109 and LargeChange
                    ' 10 the top value is 100, and Value 50 gives 0.5.
                    sngVsbRel = CSng(vsbText(shoIPic).Value / (vsbText(shoIPic).Maximum - vsbText(shoIPic).LargeChange + 1))
                End If
        End Select


        mblnAnswerVisible = True

        CallPPP(vintIHalf, shoIWin, uct, False)

        blnTranslate = (mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation)

        Using gra As System.Drawing.Graphics = picText(shoIPic).CreateGraphics
            mVP(vintIHalf).Layout(gra, uct, _
                                        picText(shoIPic).ClientRectangle.Width - 2 * mintInsetX_Px(shoPicQA), _
                                        picText(shoIPic).ClientRectangle.Height - 2 * mintInsetY_Px(shoPicQA), _
                                        mshoScAlX(uct), mshoScAlY(uct), _
                                        mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, _
                                        gVF.Stys.msngParaFact(3), Not blnTranslate, False, _
                                        gColors, 1.0!, 1.0!)
        End Using


        ' The scroll bar is rebuilt only after Layout, because it uses the new layout together
        ' with the fraction taken from the old bar.
        mVP(vintIHalf).MakeVsbText(vsbText(shoIPic), sngVsbRel)

        If vblnCallPrintVoc Then PrintVoc(vintIHalf, shoIPic, True)

    End Sub

    ''' <summary>
    ''' When ExamTimer returns True, the exam evaluation runs exactly as if cmdExamEval had been
    ''' clicked.
    ''' </summary>
    Private Sub tmrExam_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrExam.Tick
        If mUnitStat.ExamTimer(gAbfs, gUnitOpt, gOptionsOpt, tmrExam, mLearnSys.mintNBox) Then
            cmdExamEval_Click(cmdExamEval, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Handles character keys. Once the task is solved (mshoSolved &gt; 0), digits file the item
    ''' into a box. Before that, the meaning of a key depends on the training type.
    ''' </summary>
    Private Sub KeyPressCmd(ByVal e As KeyPressEventArgs)
        Dim strKey As String
        Dim hintKey As Integer
        Dim hintIBox As Integer
        Dim hshoIAn As Short
        Dim hshoISi As Short

        Dim blnIsViewQU As Boolean


        strKey = CStr(e.KeyChar)
        hintKey = AscW(e.KeyChar)

        'I) Einfüllmodus:

        If mshoSolved > 0 Then
            ' The character code is compared with Keys.D0, which has the same value as the
            ' character "0", so this accepts the characters "0" to mintNBox+1.
            If hintKey >= System.Windows.Forms.Keys.D0 And hintKey <= System.Windows.Forms.Keys.D0 + mLearnSys.mintNBox + 1 Then
                hintIBox = MinMaxInt(hintKey - System.Windows.Forms.Keys.D0, 0, mLearnSys.mintNBox + 1)
                PutIntoBox(hintIBox)
                e.Handled = True
                Exit Sub
            End If

        Else
            Select Case gUnitOpt.meintTrainType
                'II) Multiple Choice:
                Case genuTT.MChoice
                    Dim shoPicAn As Short

                    ' The key's 1-based position in mstrKEYS_NUM_LR selects an answer. Positions
                    ' beyond the answer count, or a key not in the string (InStr gives 0), select
                    ' nothing. Adding mshoPicAnOffset turns the answer number into a half slot;
                    ' for example, position 2 with offset 4 gives slot 6.
                    shoPicAn = CShort(InStr(mstrKEYS_NUM_LR, strKey)) 'Links: Int, Rechts: Gebrochen
                    If shoPicAn > 0 And shoPicAn <= mshoThisConAn Then
                        shoPicAn += mshoPicAnOffset
                    Else
                        shoPicAn = 0
                    End If


                    If shoPicAn > 0 Then
                        mshoLinkFrom = 1
                        mshoLinkTo = shoPicAn
                        mshoLinkLR(1) = shoPicAn
                        MChoiceDrawDot(0, mshoLinkTo, 1)

                        ' Refresh paints the chosen dot before cmdSolve_Click evaluates the
                        ' choice.
                        Refresh()
                        cmdSolve_Click(cmdSolve, New EventArgs)

                        e.Handled = True
                    End If

                Case genuTT.Connect
                    ' Escape or Space drops the pending link start. Space also removes links
                    ' touching the selected half. If a question is selected, mshoLinkTo becomes
                    ' its current answer, and the question entry that holds it is cleared. If an
                    ' answer is selected, mshoLinkTo is 0, and every question linked to that
                    ' answer is cleared.
                    If hintKey = System.Windows.Forms.Keys.Escape Or hintKey = System.Windows.Forms.Keys.Space Then
                        If hintKey = System.Windows.Forms.Keys.Space AndAlso mshoLinkFrom > 0 Then
                            mshoLinkTo = IIfSho(mshoLinkFrom <= mshoThisConQu, mshoLinkLR(mshoLinkFrom), 0)
                            For hshoISi = 1 To mshoThisConQu
                                If mshoLinkLR(hshoISi) = mshoLinkFrom Or mshoLinkLR(hshoISi) = mshoLinkTo Then
                                    mshoLinkLR(hshoISi) = 0
                                End If
                            Next
                        End If
                        mshoLinkFrom = 0
                        mshoLinkTo = 0
                        hshoIAn = 0

                        ConnectDraw(True, False)
                        ShowLinks()

                        e.Handled = True
                        Exit Sub
                    End If

                    ' In alpha mode the left string selects questions. A hit beyond the question
                    ' count selects nothing rather than being looked up on the right. Only a miss
                    ' on the left falls through to the right string, which selects answers.
                    If gOptionsOpt.mblnConnectAlphaKeys Then
                        hshoIAn = CShort(InStr(Ty(mstrKEYS_ALPHA_LEFT), strKey)) 'Links: Int (!), Rechts: Gebrochen

                        If hshoIAn > mshoThisConQu Then
                            hshoIAn = 0
                        ElseIf hshoIAn = 0 Then
                            hshoIAn = CShort(InStr(mstrKEYS_ALPHA_RIGHT, strKey))
                            hshoIAn = IIfSho(hshoIAn = 0 Or hshoIAn > mshoThisConAn, 0, CShort(hshoIAn + mshoPicAnOffset))
                        End If
                    Else
                        ' In numeric mode one string serves both sides, and the side is chosen by
                        ' state. With no start pending, "2" picks question 2; with a start
                        ' pending, "3" picks answer 3, which is slot 3 + mshoPicAnOffset.
                        hshoIAn = CShort(InStr(mstrKEYS_NUM_LR, strKey)) 'Links: Int, Rechts: Gebrochen

                        If mshoLinkFrom > 0 Then
                            hshoIAn = IIfSho(hshoIAn = 0 Or hshoIAn > mshoThisConAn, 0, CShort(hshoIAn + mshoPicAnOffset))

                        ElseIf hshoIAn > mshoThisConQu Then
                            hshoIAn = 0
                        End If
                    End If

                    If hshoIAn > 0 Then
                        ' Slots above mshoPicAnOffset are answers. If nothing is pending, or the
                        ' key picks the same side as the pending start, the key sets a new start.
                        ' A key on the opposite side completes the link.
                        If mshoLinkFrom <= 0 Or (hshoIAn > mshoPicAnOffset) = (mshoLinkFrom > mshoPicAnOffset) Then
                            ConnectSetLinkFrom(hshoIAn)

                        Else
                            mshoLinkTo = hshoIAn
                            ConnectSetLinkTo()
                            ShowLinks()

                        End If
                        e.Handled = True
                    End If

                ' A key chooses question pair n and toggles it. If both its question and answer
                ' are visible, both are hidden; otherwise they are shown. mshoViewQA decides
                ' whether the answer (2 or more), the question (1 or less), or both are affected.
                Case genuTT.View
                    hshoIAn = CShort(InStr(mstrKEYS_NUM_LR, strKey)) 'Links: Int, Rechts: Gebrochen
                    If hshoIAn > mshoThisConQu Then hshoIAn = 0

                    blnIsViewQU = Not (mblnViewNow(hshoIAn) And mblnViewNow(mshoThisConQu + hshoIAn)) 'Erstmal invertieren wg. clickOK() mit "Not"

                    If mshoViewQA >= 2 And hshoIAn > 0 Then
                        mblnViewGen(mshoThisConQu + hshoIAn) = blnIsViewQU
                        mblnViewNow(mshoThisConQu + hshoIAn) = blnIsViewQU
                    End If
                    If mshoViewQA <= 1 And hshoIAn > 0 Then
                        mblnViewGen(hshoIAn) = blnIsViewQU
                        mblnViewNow(hshoIAn) = blnIsViewQU
                    End If



                    ' Audio for the pair plays only when it is being shown and audio mode 0 is
                    ' non-zero.
                    If blnIsViewQU And hshoIAn <> 0 Then
                        If gOptionsOpt.mshoAudioPlayMode(0) <> 0 Then
                            PlayMedOfFirstMx3Call(hshoIAn, True, True)
                        End If
                        e.Handled = True

                    End If

                    ' Runs for any key in View mode, including keys that selected no pair.
                    ViewVisibles()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies mblnViewNow to the pictures of all 2 × mshoThisConQu halves, setting Visible only
    ''' where it differs. It then counts every pair whose question and answer are both visible as
    ''' tried.
    ''' </summary>
    Private Sub ViewVisibles()
        Dim k As Short
        Dim blnAnyDisplayedCorrectly As Boolean
        Dim intAmountTried As Short


        Me.SuspendLayout() 'This has to be done for all conditions - otherwise, AskNextVoc() will be bothered
        For k = 1 To CShort(2 * mshoThisConQu)
            If picText.Item(mshoPicOfHalf(k)).Visible <> mblnViewNow(k) Then picText.Item(mshoPicOfHalf(k)).Visible = mblnViewNow(k)
        Next k
        Me.ResumeLayout()


        'Werte i.V. f. späteres eventl. Eintragen in Ergeb.feld:
        blnAnyDisplayedCorrectly = False
        ' Marking happens when no time limit is used, or while an exam is running. Untimed
        ' practice outside an exam records nothing.
        If Not gUnitOpt.mblnTimeUse Or gUnitOpt.mblnExamRunning Then
            For k = 1 To mshoThisConQu
                If mblnViewNow(k) And mblnViewNow(mshoThisConQu + k) Then
                    If gAbfs.mAbf(mHalf(k).mintAbfNum).mintTry <> 1 Then
                        gAbfs.mAbf(mHalf(k).mintAbfNum).mintTry = 1
                        blnAnyDisplayedCorrectly = True
                    End If
                End If
            Next k
        End If

        ' Only a newly tried pair updates the learned count, the progress display and the screen's
        ' percentage.
        If blnAnyDisplayedCorrectly Then
            gUnitOpt.mintLearned = gAbfs.CountTried
            ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)

            intAmountTried = 0
            For k = 1 To mshoThisConQu
                If gAbfs.mAbf(mHalf(k).mintAbfNum).mintTry = 1 Then intAmountTried += 1S
            Next k

            ' The value is rounded half up and clamped to 0 to 100. For example, 2 of 3 tried
            ' gives Int(66.67 + 0.5) = 67.
            mScreens.mScreen(mintIScreen).mshoProgress = MinMaxSho(CShort(VB.Int(intAmountTried / mshoThisConQu * 100 + 0.5)), 0, 100)
        End If
    End Sub

    Private Sub ToDoExam(ByVal vblnStopRunning As Boolean)
        Dim kIScreen As Int32
        Dim intMarkTotal As Int32
        Dim intMarkSum As Int32
        Dim intMark As Int32 'local, important!
        Dim sngMarkFactor As Single


        ' Must run first so the screen being left is included in the totals below.
        PreserveScreen()

        If vblnStopRunning Then
            gUnitOpt.mblnExamRunning = False
            mExam.blnExamRunning = False

            ' Setting mshoSolved to 2 puts KeyPressCmd into box-filing mode for the rest of the
            ' session.
            mshoSolved = 2

            If gUnitOpt.meintTrainType = genuTT.Connect Then 'Calls ConnectDraw():
                chkShowCorrLink_CheckStateChanged(chkShowCorrLink, New EventArgs)
            End If

            mExam.intCurTask = mintIScreen
            picBox.Invalidate()

            ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)

            cmdExamEval.Visible = False
            cmdHint.Visible = False


            If gUnitOpt.mshoLearnMode = 1 And gUnitOpt.meintTrainType <> genuTT.View Then
                Dim j As Int32
                Dim l As Int32
                Dim combinedString As String
                Dim n As Short
                Dim correctChar As String

                'count the vocables that were learned correctly
                For j = 1 To gAbfs.Count
                    ' Results are cleared before they are accumulated, so evaluating again does
                    ' not count twice.
                    gAbfs.mAbf(j).ClearExamResult()
                    gAbfs.mAbf(j).mintExamResTime = gAbfs.mAbf(j).mintTime
                Next
                For kIScreen = 1 To mScreens.Count
                    If mScreens.mScreen(kIScreen).mshoProgress > 0 Then
                        combinedString = mScreens.mScreen(kIScreen).mstrPicOfHalfSum
                        For l = 1 To mshoThisConQu
                            ' For question slot l of a screen, the task number comes from
                            ' mHalfExts starting at the screen's mintHalfExtMin. n is read from
                            ' the screen's "/"-separated mstrPicOfHalfSum and selects one
                            ' character of mstrCorrectLinkSum.
                            j = mHalfExts.mHalfExt(mScreens.mScreen(kIScreen).mintHalfExtMin + l - 1).mintAbfNum
                            n = DataSho(NextStr(combinedString, "/"), 0)
                            correctChar = Mid$(mScreens.mScreen(kIScreen).mstrCorrectLinkSum, n, _
                                                                    1)

                            ' The codes come from PreserveScreen. "1" means correct with a real
                            ' link; "0" means wrong where a real link existed. Only these two
                            ' count as attempts, and a "0" adds 100 to the misses. For example, a
                            ' task answered wrong on one screen ends with Try 1 and Mis 100.
                            Select Case correctChar
                                Case "0", "1"
                                    gAbfs.mAbf(j).mintExamResTry += 1
                                    gAbfs.mAbf(j).mintExamResMis += IIfInt(correctChar = "0", 100, 0)
                                Case "2"
                                    'mintResTry und mintResMis bleiben 0 --> mintResBox bleibt 0:
                                    '    (hshoC = 0)

                                Case "3"
                                    'So Art "voriges" Zeug: nicht reinrechnen, ist in Wirklichkeit richtig beantwortet worden
                                Case ""
                                    'Dieses correct link, was sonst n überliefert wird, weil erst Aufgabe neu vorgestellt werden muss.

                            End Select

                        Next l
                    End If
                Next kIScreen

                'Set mintResBox
                For j = 1 To gAbfs.Count
                    ' Any task with at least one counted attempt gets box value 100; the others
                    ' keep the value set by ClearExamResult.
                    If gAbfs.mAbf(j).mintExamResTry > 0 Then
                        gAbfs.mAbf(j).mintExamResBox = 100
                    End If
                Next
            End If

            intMarkSum = 0
            ' Each screen's points are 12 × mark × mshoThisConQu / 100. For example, with 4
            ' questions and a mark of 75, that is 12 × 75 × 0.04 = 36 points.
            sngMarkFactor = CSng(mshoThisConQu / 100.0#)


            '--A) Kriterium Bewertungssumme der einzelnen connections:
            For kIScreen = 1 To mScreens.Count
                intMarkSum += 0

                intMark = CInt(12 * (mScreens.mScreen(kIScreen).mshoMark * sngMarkFactor))
                intMarkSum += intMark
                intMarkTotal += mScreens.mScreen(kIScreen).mshoMark
            Next

            gUnitOpt.mintPoints = intMarkSum

            If mScreens.Count > 0 Then
                ' The exam mark is the average screen mark, rounded half up and clamped to 0 to
                ' 100. For example, marks of 75 and 50 give Int(62.5 + 0.5) = 63. With no screens
                ' the mark is 0.
                gNotify.ExamResult_mintExamMark = MinMaxInt(CInt(VB.Int(intMarkTotal / mScreens.Count + 0.5)), 0, 100)
            Else
                gNotify.ExamResult_mintExamMark = 0
            End If


            ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)

            gfrmFrame.ShowWithCmdGen(frmExamResult, genuForm.ExamResult)
            ' The result form is shown before the labels are rebuilt, so the rebuilt labels show
            ' the final points and mark.
            MakeLblInfoCapts(True)

        End If

        ' The exam flag was cleared above when stopping, so TimeAdd runs only for a screen change
        ' during a running exam.
        If gUnitOpt.mblnExamRunning Then TimeAdd()

        ToDoShared()
        AskNextVoc()
    End Sub

    ''' <summary>
    ''' Stores the current screen's state in mScreens. In learn mode 1 outside View, it stores the
    ''' links, progress, mark and per-question correctness codes. In View mode, it stores the
    ''' shown/hidden flags of every half in the same mstrLinkLrSum field instead.
    ''' </summary>
    Private Sub PreserveScreen()
        Dim k As Int32 'only local!
        Dim j As Short
        Dim intTotalError As Int32
        Dim combinedString As System.Text.StringBuilder

        If gUnitOpt.mshoLearnMode = 1 And gUnitOpt.meintTrainType <> genuTT.View Then
            combinedString = New System.Text.StringBuilder

            k = 0
            intTotalError = 0
            Dim correctEntries As New System.Text.StringBuilder()
            For j = 1 To mshoThisConQu
                ' mstrLinkLrSum holds one target per question, each followed by "/", with 0
                ' meaning unlinked.
                combinedString.Append(DataStr(mshoLinkLR(j)) & "/")
                If mshoLinkLR(j) > 0 Then k += 1
                If IsCorrectLink(j) Then
                    correctEntries.Append(IIfChr(mshoCorrectLink(j) > 0, "1"c, "3"c))
                Else
                    correctEntries.Append(IIfChr(mshoCorrectLink(j) > 0, "0"c, "2"c))
                    intTotalError += 1
                End If
            Next
            With mScreens.mScreen(mintIScreen)
                ' Progress is the number of linked questions divided by mshoThisConQuR. For
                ' example, 3 linked with a divisor of 4 gives 75.
                .mshoProgress = MinMaxSho(CShort(VB.Int(k / mshoThisConQuR * 100 + 0.5)), 0, 100)
                .mstrLinkLrSum = combinedString.ToString
                ' The mark is 100 minus the error share in percent. For example, 1 error of 4
                ' gives 25 and a mark of 75; 1 of 3 gives 33.3, which CShort rounds to 33, for a
                ' mark of 67.
                .mshoMark = CShort(100 - MinMaxSho(CShort((intTotalError / mshoThisConQu) * 100), 0, 100))
                .mstrCorrectLinkSum = correctEntries.ToString
            End With
        End If

        If gUnitOpt.meintTrainType = genuTT.View Then
            combinedString = New System.Text.StringBuilder

            ' Uses mblnViewGen for every half slot, so the stored string has 2 × mshoThisConQu
            ' entries.
            For j = 1 To CShort(2 * mshoThisConQu)
                combinedString.Append(DataStr(mblnViewGen(j)) & "/")
            Next
            mScreens.mScreen(mintIScreen).mstrLinkLrSum = combinedString.ToString

        End If

    End Sub

End Class
