Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.Keys
Imports System.Math
Imports System.DateTime
Imports DAO

Partial Friend Class frmTraining
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called once for each step of the cycle. Outside super train mintSuperIndex is not 0, 1 or 2,
    ''' so the select below falls through to choosing a new entry. In super train the value picks
    ''' the step: 0 shows the solution, 1 applies the chosen fate and then goes on to ask the next
    ''' entry, and 2 ends the pause between two entries.
    ''' </summary>
    Private Sub AskNextVoc()

        Try
            'Extra processing for super train---------------------------------
            Select Case mintSuperIndex
                ' Step 0: reveal the solution, then wait until the next scheduled time before
                ' applying the fate.
                Case 0
                    If mblnUnitCancelled Then Exit Sub
                    ' Solving for the user here means super train needs no input before the answer
                    ' is shown.
                    cmdSolve2_Click(cmdSolve2, New System.EventArgs())
                    mintSuperIndex = 1

                    NextSuperDelay()
                    Exit Sub
                ' Step 1: mshoSuperFate is set to 1 (right) when the entry is shown and may be
                ' changed by the super buttons. 2 means learned, -1 means wrong and anything else
                ' counts as right. After the fate is recorded, execution falls through to choose
                ' the next entry.
                Case 1
                    If mblnUnitCancelled Then Exit Sub
                    Select Case mshoSuperFate
                        Case 2
                            cmdLearned2_Click(cmdLearned2, New System.EventArgs())
                        Case -1
                            cmdWrong2_Click(cmdWrong2, New System.EventArgs())
                        Case Else
                            cmdRight2_Click(cmdRight2, New System.EventArgs())
                    End Select
                ' Step 2 is reached after the pause set up where mintSuperIndex becomes 2 further
                ' down. The halves and views for this entry were already built then, so entry
                ' selection and half setup are skipped.
                Case 2
                    'Cancel unit or pause in super train---------------------------------
                    If mblnUnitCancelled Then Exit Sub
                    ' Time 3 of the previous entry becomes the base time 0 of this one, so the
                    ' super timing continues without a gap and without a reset.
                    mdtmNextSuperDate(0) = mdtmNextSuperDate(3)
                    GoTo JumpPoint1
            End Select

            Dim dtrVoc As System.Data.DataRow
            Do 'This do loop is just to jump back in, if the next voc to ask should be a gap or info paragraph---------------

                'Stop Media
                clsMedia.StopAudio()
                clsMedia.StopVideo()

                'Make controls visible/invisible----------------------------------
                If Not f3dControls.Visible And Not meintExactTrainType = menuExactTrainType.Super Then f3dControls.Visible = True

                'Determine the index of the voc to ask----------------------------
                Select Case gUnitOpt.mshoLearnMode
                    ' Learn mode 0: an entry already at the head of mToAsk wins. Otherwise a new
                    ' entry is introduced or a postponed one is taken back. Only if neither exists
                    ' and the queue is empty does the unit end.
                    Case 0
                        If mToAsk.HasLeadingEntry Then
                            'do nothing, but ask this entry
                        ElseIf (gUnitOpt.mintAsked < gUnitOpt.mintNAbfStart) Or gUnitOpt.mintNPostPoned > 0 Then
                            ' New entries are introduced in index order: mintAsked counts how many
                            ' of the first mintNAbfStart entries have been handed to the queue so
                            ' far.
                            If gUnitOpt.mintAsked < gUnitOpt.mintNAbfStart Then                 'Not all vocs are in the vector mToAsk, so asking one from gUnitOpt.mintAsked + 1
                                gUnitOpt.mintAsked += 1
                                mToAsk.LeadingEntry = gUnitOpt.mintAsked
                                ' A box of -1 marks an entry that is asked for the first time. Abs
                                ' of it later highlights box 1 in the graph.
                                gAbfs.mAbf(gUnitOpt.mintAsked).mintBox = -1
                            Else
                                ' mstrPostPone holds indexes separated by "/". NextStr takes the
                                ' first one, and DataInt turns it into a number (0 if it cannot be
                                ' read).
                                Dim intVocWithMinDueDate As Integer = DataInt(NextStr(gUnitOpt.mstrPostPone, "/"), 0)
                                mToAsk.LeadingEntry = intVocWithMinDueDate
                                gAbfs.mAbf(intVocWithMinDueDate).mintBox = -1
                                gUnitOpt.mintNPostPoned -= 1                                  'Deincrement mintNPostPoned
                                If gUnitOpt.mintNPostPoned < 1 Then gUnitOpt.mstrPostPone = "" 'Reset Postpone if mintNPostPoned = 0
                            End If
                            ' The new-entry count is first shown one higher while GraphJumpCall
                            ' runs, then lowered by one while box 1 gains one. For example, with
                            ' 20 entries, 0 postponed, 5 asked and 0 split, it reads 16 during the
                            ' call and 15 afterwards.
                            mGraphStateLearn.mintVocCount(0) = gAbfs.Count() + gUnitOpt.mintNPostPoned - gUnitOpt.mintAsked - gUnitOpt.mintNAbfSplit + 1
                            picBox.Refresh()
                            GraphJumpCall(0, 1, False)

                            mGraphStateLearn.mintVocCount(0) = gAbfs.Count() + gUnitOpt.mintNPostPoned - gUnitOpt.mintAsked - gUnitOpt.mintNAbfSplit
                            mGraphStateLearn.mintVocCount(1) += 1
                        ElseIf mToAsk.IsEmpty Then
                            mmuCancel_Click(mmuCancel, New System.EventArgs())   'No Entry anymore that can be asked --> end of unit
                            Exit Sub
                        Else
                            ' Gaps at the head of the queue are removed so that LeadingEntry below
                            ' is a real entry.
                            mToAsk.RemoveLeadingGaps()
                            'Ask this entry
                        End If

                        ' This must run before mintLastAsked is overwritten below, because it
                        ' receives the index asked last time.
                        mToAsk.PreventTwin(gUnitOpt.mintLastAsked)

                        cmdSolve.Text = mstrSolveText
                        Call EnableRightWrongLearned(gOptionsOpt.mblnSolveOmit)
                        Call EnableSolve(True)
                        picBox.Invalidate()
                        mUnitStat.ShowPoints(gUnitOpt.mintPoints)

                        mintAbfIndex = mToAsk.LeadingEntry
                        mAbfCur = gAbfs.mAbf(mintAbfIndex)
                        gUnitOpt.mintLastAsked = mToAsk.LeadingEntry
                    ' Exam mode: the entry comes straight from mintAskNext instead of from a
                    ' queue, and the task marker is painted at once.
                    Case 1   'Exam running
                        mExam.intCurTask = gUnitOpt.mintAskNext
                        Using grBox As System.Drawing.Graphics = picBox.CreateGraphics()
                            mExam.PaintCurTask(grBox, picBox, ToolTip1)
                        End Using

                        mintAbfIndex = gUnitOpt.mintAskNext
                        mAbfCur = gAbfs.mAbf(mintAbfIndex)
                        gUnitOpt.mintLastAsked = gUnitOpt.mintAskNext
                End Select
                If mblnUnitCancelled Then Exit Sub

                'Fill rtf boxes----------------------------------------------------
                gfrmFrame.BookVocID = mAbfCur.mintVocID
                gfrmFrame.CorrectVocID = mAbfCur.mintVocID

                dtrVoc = gVF.mdtabVoc.Rows.Find(mAbfCur.mintVocID)

                ' A missing vocabulary row ends the step in learn mode 0, except in super train,
                ' where the loop picks again. In exam mode the entry is still shown, using
                ' NoMatchText.
                If dtrVoc Is Nothing AndAlso gUnitOpt.mshoLearnMode = 0 Then
                    mblnPicTextClear(mshoPicQU) = True
                    mblnPicTextClear(mshoPicAN) = True

                    ' mLearnSys.mintNBox + 1 is passed as the target box for an entry that cannot
                    ' be shown.
                    ToDo(mLearnSys.mintNBox + 1, True, False)
                    If meintExactTrainType <> menuExactTrainType.Super Then Exit Sub
                Else
                    Exit Do
                End If


            Loop

            If mAbfCur.meintCont = clsAbf.menuCont.Translation Then
                picText(mshoPicMC).Visible = False
                mblnPicTextClear(mshoPicMC) = True
            End If
            picText(mshoPicHAPI).Visible = False
            mblnPicTextClear(mshoPicHAPI) = True

            'Set Half data---------------------------------------------------------------------------------------------
            Dim shoTillSentIndex As Short
            With mHalfQU
                .Clear()
                .mintAbfNum = gUnitOpt.mintLastAsked
                ' shoTillSentIndex is never assigned, so it keeps the Short default of 0 and
                ' element 0 of mintShowTillSent is copied.
                .mintShowTillSent = mAbfCur.mintShowTillSent(shoTillSentIndex)
                .meintBlock = mAbfCur.meintBlock
                .meintCont = mAbfCur.meintCont
            End With
            With mHalfAN
                .Clear()
                .mintAbfNum = gUnitOpt.mintLastAsked
                .mintShowTillSent = mAbfCur.mintShowTillSent(shoTillSentIndex)
                .meintBlock = mAbfCur.meintBlock
                .meintCont = mAbfCur.meintCont
            End With
            ' With Random direction, RndBool(0.5) picks Lang2ToLang1 about half the time. The
            ' answer uses the other language only for translation content outside dictation. Gap,
            ' form and dictation entries ask and answer in the same language.
            If (mAbfCur.meintDirec = clsAbf.menuDirec.Lang2ToLang1) Or
               (mAbfCur.meintDirec = clsAbf.menuDirec.Random And RndBool(0.5)) Then
                mHalfQU.mshoLang = 2
                mHalfAN.mshoLang = IIfSho(mAbfCur.meintCont = clsAbf.menuCont.Translation And meintExactTrainType <> menuExactTrainType.Dictation, 1, 2)
            Else
                mHalfQU.mshoLang = 1
                mHalfAN.mshoLang = IIfSho(mAbfCur.meintCont = clsAbf.menuCont.Translation And meintExactTrainType <> menuExactTrainType.Dictation, 2, 1)
            End If
            If dtrVoc Is Nothing Then
                mHalfQU.mstrText = NoMatchText()
                mHalfAN.mstrText = NoMatchText()
            Else
                mHalfQU.mstrText = ObjStr(dtrVoc(gVF.mstrCOL_STR_ENT(mHalfQU.mshoLang)), "", "")
                mHalfAN.mstrText = ObjStr(dtrVoc(gVF.mstrCOL_STR_ENT(mHalfAN.mshoLang)), "", "")
            End If
            mHalfQU.mstrVocMx = mAbfCur.mstrQVocMx
            mHalfQU.mstrSentMx = mAbfCur.mstrQSentMx
            ' For gap/form content and for dictation, the answer shows the same media matrices as
            ' the question.
            If mAbfCur.meintCont = clsAbf.menuCont.FormOrGap Or meintExactTrainType = menuExactTrainType.Dictation Then
                mHalfAN.mstrVocMx = mHalfQU.mstrVocMx
                mHalfAN.mstrSentMx = mHalfQU.mstrSentMx
            Else
                mHalfAN.mstrVocMx = mAbfCur.mstrAVocMx
                mHalfAN.mstrSentMx = mAbfCur.mstrASentMx
            End If

            'Calculate Voc Matrix with exact trainType
            Select Case meintExactTrainType
                Case menuExactTrainType.Oral, menuExactTrainType.Written
                    ' Counts every "3" in the answer matrices and shows the count as "(n)". For
                    ' example, "0301" followed by "3" gives 2, shown as "(2)". InStr restarts one
                    ' past each hit and returns 0 when no more are found, which ends the loop.
                    If mAbfCur.meintCont = clsAbf.menuCont.Translation Then
                        Dim strMx As String = mAbfCur.mstrAVocMx & mAbfCur.mstrASentMx
                        Dim intFound As Integer = 0, intPos As Integer = 0
                        Do
                            intPos = InStr(intPos + 1, strMx, "3")
                            If intPos > 0 Then intFound += 1
                        Loop Until intPos = 0
                        lblAnswerLines.Text = "(" & CultStr(intFound) & ")"
                        lblAnswerLines.Refresh()
                    End If
                Case menuExactTrainType.Super
                    'Do nothing, QU and AN matrix do not differ
                Case menuExactTrainType.Dictation
                    'Do nothing, QU and AN matrix do not differ
            End Select

            'Determine shoDispInfo--------------------------------------------
            Dim shoDispInfo As Short = IIfSho(gUnitOpt.mblnHasCont1, gOptionsOpt.mshoDispInfoGap, gOptionsOpt.mshoDispInfoAbf)
            mblnPicTextClear(mshoPicQU) = True
            mblnPicTextClear(mshoPicAN) = True

            'Calculate Halfs--------------------------------------------------
            mVP(genuCT.QU).VEntry = New clsVEntry(mHalfQU.mshoLang, mHalfQU.mstrText, True, True, True, True, gVF, shoDispInfo, False, gUnitOpt.mstrHapiInitSum)
            mVP(genuCT.AN).VEntry = New clsVEntry(mHalfAN.mshoLang, mHalfAN.mstrText, True, True, True, True, gVF, shoDispInfo, False, gUnitOpt.mstrHapiInitSum)

            'Manage Time for next voc on Super Train Mode-----------------------------------------------------
            If meintExactTrainType = menuExactTrainType.Super And mdtmNextSuperDate(0) > DtmMinValue() Then
                mintSuperIndex = 2
                NextSuperDelay()
                Exit Sub
            End If
JumpPoint1:

            mActiveFillIn = Nothing
            mLastActiveFillIn = Nothing

            ' Exam entries that were already tried get their saved answers back through
            ' RestoreData instead of fresh fill-ins.
            If gUnitOpt.mshoLearnMode = 1 And mAbfCur.mintTry > 0 Then      'Restore answers in a worked entry
                RestoreData()
            Else
                'Calculate Fill ins---------------------------------------------------------------------------------------
                With mVP(genuCT.QU)
                    ' QU and AN share one clsFillIns object, so solving a fill-in in one view also
                    ' affects the other.
                    .FillIns = New clsFillIns
                End With
                With mVP(genuCT.AN)
                    .FillIns = mVP(genuCT.QU).FillIns
                End With

                'Set mintShowTillSent to -1-------------------------------------------------------------
                mHalfQU.mintShowTillSent = -1
                mHalfAN.mintShowTillSent = -1

                'Manage Paging--------------------------------------------------------
                Dim shoDispSent As Short = IIfSho(gUnitOpt.mblnHasCont1, gOptionsOpt.mshoDispSentGap, gOptionsOpt.mshoDispSentAbf)
                Select Case shoDispSent
                    Case 1, 2
                        If mHalfQU.meintBlock = clsAbf.menuBlock.Wrd Then
                            mHalfQU.mintShowTillSent = 0
                        End If
                        If mHalfAN.meintBlock = clsAbf.menuBlock.Wrd Then
                            mHalfAN.mintShowTillSent = 0
                        End If
                End Select

                mblnAnswerVisible = False
                mblnTransTask = False

                'Print
                CallPPP(mHalfQU, meintWinOfCT(genuCT.QU), genuCT.QU, True)
                CallPPP(mHalfAN, meintWinOfCT(genuCT.AN), genuCT.AN, True)
                ' Both halves are printed before EqualizeScale and before the layout, so both
                ' views are scaled alike. Each layout uses the picture's client area minus the
                ' inset on both sides.
                EqualizeScale()
                With mVP(genuCT.QU)
                    Using grQU As System.Drawing.Graphics = picText(mshoPicQU).CreateGraphics
                        .Layout(grQU, genuCT.QU,
                                picText(mshoPicQU).ClientRectangle.Width - 2 * mintInsetX_Px(mshoPicQU),
                                picText(mshoPicQU).ClientRectangle.Height - 2 * mintInsetY_Px(mshoPicQU),
                                mshoScAlX(genuCT.QU), mshoScAlY(genuCT.QU), mintCurExpNorm, mintCurExpMin, mintCurExpMax,
                                False, gVF.Stys.msngParaFact(2), Not mblnTransTask, False, gColors, 1, 1)
                    End Using
                End With
                With mVP(genuCT.AN)
                    Using grAN As System.Drawing.Graphics = picText(mshoPicAN).CreateGraphics()
                        .Layout(grAN, genuCT.AN,
                                picText(mshoPicAN).ClientRectangle.Width - 2 * mintInsetX_Px(mshoPicAN),
                                picText(mshoPicAN).ClientRectangle.Height - 2 * mintInsetY_Px(mshoPicAN),
                                mshoScAlX(genuCT.AN), mshoScAlY(genuCT.AN), mintCurExpNorm, mintCurExpMin, mintCurExpMax,
                                False, gVF.Stys.msngParaFact(2), Not mblnTransTask, False, gColors, 1, 1)
                    End Using

                End With

                AdjustPhrYPos()
                ' An exam entry viewed after the exam has finished is shown already solved, and
                ' its answer view is printed as well.
                If gUnitOpt.mshoLearnMode = 1 And Not gUnitOpt.mblnExamRunning Then
                    mVP(genuCT.QU).FillIns.SetSolved(True)
                End If

                ' mintChangingVsb is non-zero only while Value is being set in code. Keep the
                ' increment and decrement paired.
                mintChangingVsb += 1
                vsbText(mshoPicQU).Value = 0
                mintChangingVsb -= 1
                Call mVP(genuCT.QU).MakeVsbText(vsbText(mshoPicQU), 0)
                PrintVoc(genuCT.QU, False, False)
                If gUnitOpt.mshoLearnMode = 1 And Not gUnitOpt.mblnExamRunning Then
                    Call mVP(genuCT.AN).MakeVsbText(vsbText(mshoPicAN), 0)
                    PrintVoc(genuCT.AN, False, False)
                End If

                CountUnSolved()

                'Set Focus
                Dim blnFocusSet As Boolean = False

                ' Focus goes to the first fill-in that is not view-only. Setting i to .Count makes
                ' Next step past the end, so the loop stops after that fill-in.
                With mVP(genuCT.QU).FillIns
                    If .Count > 0 Then
                        Dim i As Integer
                        For i = 1 To .Count
                            If Not .FillIn(i).IsTypeView Then
                                FillInFocus(.FillIn(i))
                                blnFocusSet = True
                                i = .Count
                            End If
                        Next
                    End If
                End With
                If Not blnFocusSet Then
                    SecureSetFocus(picText(0))
                End If

                ' Command buttons get focus when no fill-in is active, and always in oral
                ' training, where nothing is typed.
                SetCmdFocus(IsNothing(mActiveFillIn) Or meintExactTrainType = menuExactTrainType.Oral)
            End If
            ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)

            gVF.ShowChapter(mAbfCur.mintVocID, gUnitOpt)

            mblnTrainingRunning = True
            mControlBlock.EnableRecord(True)
            mControlBlock.EnableReplay(False)
            If gUnitOpt.mblnThisIsTutUnit Then
                mmuTut.Visible = True
                mmuTutRemove.Visible = True
                ' Tutorial box values 254 and 255 disable the remove command; all other values
                ' enable it.
                Select Case gResults.bytTutBox(mAbfCur.mintVocID)
                    Case 254, 255
                        mmuTutRemove.Enabled = False
                    Case Else
                        mmuTutRemove.Enabled = True
                End Select
            Else
                mmuTut.Visible = False
            End If

            'autoPlay
            If Not meintExactTrainType = menuExactTrainType.Dictation Then
                clsMedia.PlayFirstMx3(gVF, mVP(1), mHalfQU.mshoLang, genuCT.QU,
                                      mHalfQU.mstrVocMx, mHalfQU.mstrSentMx, False, False, True, mHalfQU.meintCont)
            End If

            ' The box graph is shown only when no picture, video, bitmap or rich text display is
            ' already on screen, and then only if the option allows it.
            If Not picBox.Visible And Not picAvi.Visible And Not imgBitmap.Visible And Not rtfDisplay.Visible Then
                picBox.Visible = gOptionsOpt.mblnShowBox
                If picBox.Visible Then picBox.BringToFront()
            End If
            If gUnitOpt.mshoLearnMode <> 1 Then
                ' Abs turns the -1 of a newly asked entry into box 1.
                mGraphStateLearn.mintHighlightBox = Abs(mAbfCur.mintBox)
                Call picBox.Invalidate()
            End If

            mStopWatchQ.SWSet(0)
            mStopWatchQA.SWSet(0)
            mdblKeyTimeSub = 0
            mdtmLastKeyDate = DtmMinValue()

            'super train
            If meintExactTrainType = menuExactTrainType.Super Then
                mshoSuperFate = 1
                SuperEnableCmd(True)

                DoEvents(genuDoEventsReason.RefreshScreen)
                'Only in first execute delay is 0, just start to run
                If mdtmNextSuperDate(0) = DtmMinValue() OrElse Abs(mdtmNextSuperDate(0).Subtract(Now).TotalSeconds) > gUnitOpt.msngSuperTime(0) Then
                    mdtmNextSuperDate(0) = Now()
                    mdtmNextSuperDate(0) = mdtmNextSuperDate(0).AddSeconds(gUnitOpt.msngSuperTime(0))
                End If


                'Fill Fill In Link array---------------------------------------------------------------------------------------
                mdtmNextSuperDate(0) = mdtmNextSuperDate(0).AddSeconds(gUnitOpt.msngSuperTime(4) * mAbfCur.mintSuperLenQ / 100)
                Dim shoTime As Short
                For shoTime = 1 To 3
                    mdtmNextSuperDate(shoTime) = mdtmNextSuperDate(shoTime - 1)
                    mdtmNextSuperDate(shoTime) = mdtmNextSuperDate(shoTime).AddSeconds(gUnitOpt.msngSuperTime(shoTime Mod 3))
                    If shoTime = 1 Then mdtmNextSuperDate(shoTime) = mdtmNextSuperDate(shoTime).AddSeconds(gUnitOpt.msngSuperTime(4) * mAbfCur.mintSuperLenA / 100)
                Next

                AutoSaveCheck()
                ' Index 0 makes the first timer step show the solution.
                mintSuperIndex = 0
                NextSuperDelay()
                Exit Sub
            End If

            mblnSolveHAPI = False

            AutoSaveCheck()

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Places the answer input box within an element. The special character strip takes its share
    ''' of the width first, then the answer line label takes its share from the left.
    ''' </summary>
    Private Sub PositionsWriteSpecialChar(ByVal vintElemX_Px As Integer,
                                          ByVal vintElemY_Px As Integer,
                                          ByVal vintElemW_Px As Integer,
                                          ByVal vintIY_Px As Integer,
                                          ByVal vintRtfInputHeight_Px As Integer,
                                          ByVal vblnHasCont0 As Boolean,
                                          ByVal vintPicGapX_Px As Integer)
        Dim intPicW As Integer

        Dim strSpecChar As String

        strSpecChar = gVF.mstrSpecialChar(1) + gVF.mstrSpecialChar(2)
        ' The strip is hidden when there are no special characters, in super and oral training, or
        ' when the option is off. The input box then takes the full element width.
        If strSpecChar = "" Or meintExactTrainType = menuExactTrainType.Super Or
            meintExactTrainType = menuExactTrainType.Oral Or Not gOptionsOpt.mblnShowSpecialChar Then
            'Hide SpecialChar
            mSpecialChar.Clear()
            picSpecialChar.Visible = False
            mintRtfTransL_Px = vintElemX_Px
            mintRtfTransT_Px = vintElemY_Px + vintIY_Px
            mintRtfTransW_Px = vintElemW_Px
            mintRtfTransH_Px = vintRtfInputHeight_Px
        Else
            'Show SpecialChar
            intPicW = mSpecialChar.RequiredWidth(picSpecialChar, gVF) + Pix(4)
            If vblnHasCont0 Then
                intPicW = MinInt(intPicW, vintElemW_Px - Pix(80))
            Else
                intPicW = MinInt(intPicW, vintElemW_Px)
            End If
            intPicW = MaxInt(intPicW, Pix(12))  '8 + 2 * 2
            ' With vblnHasCont0 the strip sits at the right edge of the element; otherwise it is
            ' centered.
            If vblnHasCont0 Then
                picSpecialChar.SetBounds(vintElemX_Px + vintElemW_Px - intPicW, vintElemY_Px + vintIY_Px, intPicW, picSpecialChar.Height)
            Else
                picSpecialChar.SetBounds(vintElemX_Px + (vintElemW_Px - intPicW) \ 2, vintElemY_Px + vintIY_Px, intPicW, picSpecialChar.Height)
            End If
            mintRtfTransL_Px = vintElemX_Px
            mintRtfTransT_Px = vintElemY_Px + vintIY_Px
            mintRtfTransW_Px = vintElemW_Px - intPicW - vintPicGapX_Px
            mintRtfTransH_Px = vintRtfInputHeight_Px
            mSpecialChar.Initialize(picSpecialChar, gVF)
            picSpecialChar.Visible = True
            picSpecialChar.Invalidate()
        End If
        If gOptionsOpt.mblnAnswerLinesShow Then
            ' Only X and Y are set, so the label keeps its size. It is vertically centered on the
            ' input row, and the input box moves right by the label width and shrinks, but not
            ' below Pix(8).
            lblAnswerLines.SetBounds(mintRtfTransL_Px, mintRtfTransT_Px + (mintRtfTransH_Px - lblAnswerLines.Height) \ 2, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            mintRtfTransL_Px = mintRtfTransL_Px + lblAnswerLines.Width
            mintRtfTransW_Px = MaxInt(mintRtfTransW_Px - lblAnswerLines.Width, Pix(8))  '4 + 2 * 2
        End If
        lblAnswerLines.Visible = gOptionsOpt.mblnAnswerLinesShow
        rtfInput.SetBounds(mintRtfTransL_Px, mintRtfTransT_Px, mintRtfTransW_Px, mintRtfTransH_Px)

    End Sub
    ''' <summary>
    ''' Adds an info display to the question or answer view, depending on the panel that sent the
    ''' click. The answer view is left alone while the answer is hidden. Super train is paused
    ''' first.
    ''' </summary>
    Private Sub cmdAddInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddInfo.Click
        Dim intPanelIndex As Short = cmdAddInfo.GetIndex(eventSender)
        Dim bytCT As genuCT
        SuperPause()
        If clsControlBlock.IsInfoQ(intPanelIndex) Then
            bytCT = genuCT.QU
        Else
            bytCT = genuCT.AN
            If Not mblnAnswerVisible Then Exit Sub
        End If
        ' IsInfo2 picks which of the two info kinds is shown, limited to the sentences already
        ' visible.
        mVP(bytCT).VEntry.DisplayInfo(clsControlBlock.IsInfo2(intPanelIndex), HalfOfCT(bytCT).mintShowTillSent)
        CalcVP(bytCT, True, 1, True)
        NewSolveCaption()
        If Not IsNothing(mActiveFillIn) Then
            ' Recomputing the view moves focus away, so the active fill-in gets focus back.
            FillInFocus(mActiveFillIn)
        End If
    End Sub
    ''' <summary>
    ''' Shows one more sentence in the chosen view and plays its media. Unlike the info button, it
    ''' also works on the answer view while the answer is hidden.
    ''' </summary>
    Private Sub cmdAddSent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddSent.Click
        Dim shoPanelIndex As Short = cmdAddSent.GetIndex(eventSender)
        Dim bytCT As genuCT
        SuperPause()
        If clsControlBlock.IsSentQ(shoPanelIndex) Then
            bytCT = genuCT.QU
        Else
            bytCT = genuCT.AN
        End If
        HalfOfCT(bytCT).AddSentInMx(shoPanelIndex)
        CalcVP(bytCT, True, 1, True)
        NewSolveCaption()
        If Not IsNothing(mActiveFillIn) Then
            FillInFocus(mActiveFillIn)
        End If
        clsMedia.PlayMxPos(gVF, mVP(bytCT), HalfOfCT(bytCT).mshoLang, bytCT, False, True, HalfOfCT(bytCT).mintShowTillSent, False, False, True, True)
    End Sub
    ''' <summary>
    ''' Works only in exam mode. While the exam is running the user must confirm with Yes; No,
    ''' Cancel or closing the box leaves the exam as it is. The default button is No.
    ''' </summary>
    Private Sub cmdExamEval_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExamEval.Click
        If gUnitOpt.mshoLearnMode <> 1 Then Exit Sub

        If gUnitOpt.mblnExamRunning Then
            If MsgBox(Ty("Sind Sie sicher, dass Sie mit dem Ausfüllen des Tests fertig sind und den Test auswerten lassen möchten?§03518§"), MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub
        End If

        ToDoExam(gUnitOpt.mintLastAsked, True)

    End Sub
    ''' <summary>
    ''' In exam mode this button moves to the previous task. Otherwise it marks the active fill-in,
    ''' or the last active one, as learned (fate 2).
    ''' </summary>
    Private Sub cmdLearned_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLearned.Click
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(gUnitOpt.mintLastAsked - 1, False)
        Else
            ' Stops the question stopwatch when the fate is given before the answer was shown.
            If Not mblnAnswerVisible Then PauseStopWatchQ()
            If IsNothing(mActiveFillIn) Then
                MakeFate(2, False, mLastActiveFillIn)
            Else
                MakeFate(2, False, mActiveFillIn)
            End If
            ' Moves to the next entry only when every fill-in has a fate and either no fill-in is
            ' active or the jump-immediately option is set. Otherwise focus stays on the entry.
            If mintUnFated = 0 And (IsNothing(mActiveFillIn) Or gOptionsOpt.mblnJumpImmediately) Then
                ToDo(-1, False, False)
            Else
                SetTheFocus(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Whole-entry learned (fate 2); the True argument applies it to the entire entry, after which
    ''' the cycle moves on. In exam mode it jumps to task 1 instead.
    ''' </summary>
    Private Sub cmdLearned2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLearned2.Click
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(1, False)
        Else
            If Not mblnAnswerVisible Then PauseStopWatchQ()
            MakeFate(2, True, Nothing)
            ToDo(-1, False, False)
        End If
    End Sub
    Private Sub cmdRecord_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseUp

        ' Replay is enabled only after a recording object existed and was stopped.
        If Not mWavRecording Is Nothing Then

            mWavRecording.StopRecording()

            mControlBlock.EnableReplay(True)
        End If
    End Sub
    ''' <summary>
    ''' Plays the last recording from the user's temporary data folder. The button stays highlighted
    ''' until PlayFile returns.
    ''' </summary>
    Private Sub cmdReplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReplay.Click
        Dim strDirecFile As String

        cmdReplay.BackColor = gColors(clsColors.menuType.SystemControlCmdHighlight)
        strDirecFile = PathAndFile(gUser.mstrPathDataTmp, "RecUnit.tmp")

        Call clsMedia.PlayFile(strDirecFile, True, -1, -1)
        cmdReplay.BackColor = gColors(clsColors.menuType.SystemControlCmd)
    End Sub
    ''' <summary>
    ''' Whole-entry right (fate 1). In exam mode it jumps to the last incomplete task instead.
    ''' </summary>
    Private Sub cmdRight2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRight2.Click
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(gAbfs.IndexOfLastIncomplete(gUnitOpt.mblnExamRunning), False)
        Else
            If Not mblnAnswerVisible Then PauseStopWatchQ()
            MakeFate(1, True, Nothing)
            ToDo(-1, False, False)
        End If
    End Sub
    ''' <summary>
    ''' Solves every remaining fill-in of the entry at once. In exam mode it jumps to the last task
    ''' instead.
    ''' </summary>
    Private Sub cmdSolve2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSolve2.Click
        Dim intIndex As Integer, clsFI As clsFillIn
        Dim intCount As Integer

        Try
            If gUnitOpt.mshoLearnMode = 1 Then
                ToDoExam(gAbfs.Count, False)
            Else
                ' Translation tasks are solved through cmdSolve_Click first.
                If mblnTransTask Then
                    cmdSolve_Click(cmdSolve, New System.EventArgs())
                End If

                If Not mblnAnswerVisible Then
                    PauseStopWatchQ()
                ElseIf mintUnSolved = 0 And mintUnFated = 0 Then
                    CalcTMFate(True)
                    SetTheFocus(False)
                End If

                ' A HAPI solve skips reading the input box. Otherwise typed text is read before
                ' the fill-ins are solved.
                If mblnSolveHAPI Then
                ElseIf rtfInput.Visible And Not IsNothing(mActiveFillIn) Then
                    Call ReadRtfInput()			                'read first, otherwise data can be lost
                End If

                If Not mblnTransTask Then
                    If mVP(genuCT.QU).FillIns.Count > 0 And mintUnSolved > 0 Then
                        intCount = 0
                        ' Oral and super train just copy the solution into each fill-in, since
                        ' nothing was typed. Other types compare the typed text through
                        ' FillInFate. intCount keeps the first fill-in that is not view-only, so
                        ' it can get focus later.
                        For intIndex = 1 To mVP(genuCT.QU).FillIns.Count
                            clsFI = mVP(genuCT.QU).FillIns.FillIn(intIndex)
                            If Not clsFI.IsTypeView And Not clsFI.mblnSolved Then
                                clsFI.mblnSolved = True
                                If meintExactTrainType = menuExactTrainType.Oral Or meintExactTrainType = menuExactTrainType.Super Then
                                    clsFI.mstrCurrent = clsFI.mstrSolve
                                Else
                                    Call FillInFate(mVP(genuCT.QU).FillIns, clsFI, False)
                                End If
                            End If
                            If intCount = 0 And Not clsFI.IsTypeView Then
                                intCount = intIndex
                            End If
                        Next intIndex
                        mblnAnswerVisible = True
                        ' Oral and super train show the solution in the question view; other types
                        ' show it in the answer view.
                        If meintExactTrainType = menuExactTrainType.Oral Or meintExactTrainType = menuExactTrainType.Super Then
                            CalcVP(genuCT.QU, True, -1, True)
                        Else
                            CalcVP(genuCT.AN, True, -1, False)
                        End If
                        CountUnSolved()
                        ' With split fates, the user then rates each fill-in starting at the first
                        ' one. Without them, one fate is computed for the whole entry.
                        If gOptionsOpt.mblnSplitFate Then
                            FillInFocus(mVP(genuCT.QU).FillIns.FillIn(intCount))
                            SetTheFocus(False)
                        Else
                            FillInFocus(Nothing)
                            CalcTMFate(True)
                            SetTheFocus(False)
                        End If
                    End If
                End If
                NewSolveCaption()
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' The super fate buttons only record the choice; it is applied in step 1 of AskNextVoc. Each
    ''' button disables the super commands once used.
    ''' </summary>
    Private Sub cmdSuperLearned_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSuperLearned.Click
        mshoSuperFate = 2
        SuperEnableCmd(False)
    End Sub
    Private Sub cmdSuperPauseResume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSuperPauseResume.Click
        ' Resuming reschedules the pending super step through NextSuperDelay.
        tmrSuper.Enabled = Not tmrSuper.Enabled
        If tmrSuper.Enabled Then NextSuperDelay()
        SuperEnableCmd(False)
    End Sub
    Private Sub cmdSuperRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSuperRight.Click
        mshoSuperFate = 1
        SuperEnableCmd(False)
    End Sub
    Private Sub cmdSuperWrong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSuperWrong.Click
        mshoSuperFate = -1
        SuperEnableCmd(False)
    End Sub
    ''' <summary>
    ''' Whole-entry wrong (fate -1). In exam mode it jumps to the first incomplete task instead.
    ''' </summary>
    Private Sub cmdWrong2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrong2.Click
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(gAbfs.IndexOfFirstIncomplete(gUnitOpt.mblnExamRunning), False)
        Else
            If Not mblnAnswerVisible Then PauseStopWatchQ()
            MakeFate(-1, True, Nothing)
            ToDo(-1, False, False)
        End If
    End Sub
    Private Sub frmTraining_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the user is routed through the cancel command and the close itself is
        ' cancelled, so the unit ends through mmuCancel_Click.
        If UserIsClosing(Me, eventArgs) Then
            mmuCancel_Click(mmuCancel, New System.EventArgs())
            eventArgs.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Key events of the form are all passed to KeyPressed and KeyCommand. The Boolean argument
    ''' tells key down (True) apart from key up (False).
    ''' </summary>
    Friend Sub frmTraining_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        KeyPressed(eventArgs)
    End Sub
    Friend Sub frmTraining_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyCommand(eventArgs, True)
    End Sub
    Friend Sub frmTraining_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        KeyCommand(eventArgs, False)
    End Sub

End Class
