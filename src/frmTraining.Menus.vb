Option Strict Off
Option Explicit On
Imports Vokabeltrainer.modCommonControl
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmTraining
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Ends the running unit. On Error with Resume Next in the handler below means a failing step
    ''' is logged and the next line still runs, so the teardown and the final menu switch are
    ''' reached even after an error.
    ''' </summary>
    Friend Sub mmuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuCancel.Click
        On Error GoTo ErrorHandler

        ValidateControls(Me)

        ' The Super timer is stopped and its buttons are disabled before the save question can
        ' appear, so Super training does not advance while the message box is open.
        If gUnitOpt.meintTrainType = genuTT.Super Then
            tmrSuper.Enabled = False
            SuperEnableCmd(False)
        End If

        ' While an exam is running, the current task's data is kept before any save decision is
        ' made.
        If gUnitOpt.mblnExamRunning And gUnitOpt.mshoLearnMode = 1 Then
            PreserveData(mintAbfIndex)
        End If

        Dim blnLearningSeen As Boolean
        Dim blnSaveMade As Boolean = False

        ' The later routing at the end of the method reads the type from this local reference.
        Dim Frame_mAction As clsFrameAction = gNotify.Frame_mAction
        ' ContEnsure asks nothing and registers the save file as the continue unit, except for
        ' tutorial units. CorrectEntry always counts as saved. Any other action asks the user only
        ' when something would be lost: a running exam in mode 1, or questions still queued in
        ' mode 0.
        If Frame_mAction.Type = clsFrameAction.menuType.ContEnsure Then
            If Not gUnitOpt.mblnThisIsTutUnit Then
                gNotify.Frame_mAction.SetContUnit(gNotify.Train_mstrSaveUnitPathFile, gUnitOpt.mblnThisIsTutUnit)  'You may cancel on corrections, you will be ensured
            End If

        ElseIf Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
            blnSaveMade = True
            gNotify.Frame_mAction.SetContUnit(gNotify.Train_mstrSaveUnitPathFile, gUnitOpt.mblnThisIsTutUnit)  'You may cancel on corrections, you will be ensured
        Else
            If (gUnitOpt.mshoLearnMode = 1 And gUnitOpt.mblnExamRunning) Or _
               (gUnitOpt.mshoLearnMode = 0 And mToAsk.Count > 0) Then

                ' Cancel abandons the whole cancel. The pending frame action and the shutdown
                ' request are cleared, and the unit stays open with its timers already stopped.
                Select Case gUnitOpt.SaveUnitMsg()
                    Case MsgBoxResult.Cancel
                        gNotify.Frame_mAction.Clear()
                        gNotify.Frame_mblnShutDown = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        blnSaveMade = True
                    Case MsgBoxResult.No
                        blnSaveMade = False
                End Select
            End If
        End If

        ' True only when something was learned and no save was made; it controls the points, the
        ' evaluation and the final menu below.
        blnLearningSeen = gUnitOpt.mintLearned > 0 And Not blnSaveMade

        ' The learning system's delays are copied into the global list only for an index from 1 to
        ' Count. The list is saved either way whenever saving of system changes is on.
        If gOptionsOpt.mblnSysChange Then
            If gOptionsOpt.mblnSysChangeSave Then
                If (gUnitOpt.mshoISysLearn > 0) And _
                   (gUnitOpt.mshoISysLearn <= gLearnSystems.Count) Then
                    gLearnSystems.mSys(gUnitOpt.mshoISysLearn).CopyDelay(mLearnSys)
                End If
                gLearnSystems.SaveVT3(clsFile.menuLocation.Personal, gUser)
            End If
        End If

        ' These flags and timers are reset before media stop and the form hides, so no timer tick
        ' runs against a unit that is being closed.
        mblnTrainingRunning = False
        mblnUnitCancelled = True
        mFader.Clear()
        tmrExam.Enabled = False
        tmrSuper.Enabled = False

        clsMedia.StopAudio()
        clsMedia.StopVideo()

        If frmMedShow.Visible Then frmMedShow.HideForm()
        gMusic.Play(clsMusic.menuEvent.Session, genuTT.None)
        ' With a save, SaveVT3UnitLocal writes the unit, and the filter mode is masked to its
        ' lowest bit (3 becomes 1, 2 becomes 0). Without one, the save file is deleted.
        If blnSaveMade Then
            SaveVT3UnitLocal()
            'Reset the filter to mode 1
            gVFUserOpt.mshoFilterMode = gVFUserOpt.mshoFilterMode And 1
        Else
            SecureKill(gNotify.Train_mstrSaveUnitPathFile)
        End If

        ' Points and time are settled only when the program keeps running and nothing was saved.
        ' After an exam has finished, the learned count is rebuilt from the restored exam results,
        ' so blnLearningSeen is recomputed from it.
        If Not gNotify.Frame_mblnShutDown And Not blnSaveMade Then
            If gUnitOpt.mshoLearnMode = 1 And Not gUnitOpt.mblnExamRunning Then
                gAbfs.RestoreExamResult()
                gUnitOpt.mintLearned = gAbfs.PrepareEvalForTrainingExam()
                blnLearningSeen = gUnitOpt.mintLearned > 0 And Not blnSaveMade
            End If

            If blnLearningSeen Then
                ' Super points are the time sum divided by 100, limited to 0 to 15 per learned
                ' item. For example, mintTimeSum 2500 with mintLearned 1 gives 25, which is
                ' clamped to 15.
                If meintExactTrainType = menuExactTrainType.Super Then
                    'Add points
                    gUnitOpt.mintPoints = _
                        MinMaxInt(CInt(gUnitOpt.mintTimeSum / 100), 0, 15 * gUnitOpt.mintLearned)
                End If
            Else
                ' Nothing was learned, so the time sum is cleared and no points are carried.
                gUnitOpt.mintTimeSum = 0
            End If
        End If

        'Show evaluation but not if cancelled ***without learning*** or ***saved***
        If blnLearningSeen And Not gNotify.Frame_mblnShutDown Then
            ' The evaluation form receives the number of boxes of the current learning system.
            gNotify.Evaluate_mblnEvaluationMade = False
            gNotify.Evaluate_mintLearnSysNBox = mLearnSys.mintNBox
            gfrmFrame.ShowWithCmdGen(frmEvaluate, genuForm.Evaluate)
        End If

        Me.SuspendLayout()  'To avoid a repaint

        MousePointerHourglass()
        'Something should be overpainted that the screen is wellpainted at next form show event
        mblnPicTextClear(mshoPicQU) = True
        ' Each panel's clear flag is set and the panel is invalidated, so its next paint starts
        ' blank instead of showing the old item.
        picText(mshoPicQU).Invalidate()
        mblnPicTextClear(mshoPicAN) = True
        picText(mshoPicAN).Invalidate()
        mblnPicTextClear(mshoPicMC) = True
        picText(mshoPicMC).Invalidate()
        mblnPicTextClear(mshoPicHAPI) = True
        picText(mshoPicHAPI).Invalidate()

        mGraphStateLearn.mblnVisible = False
        rtfInput.Visible = False
        rtfInput.Rtf = ""

        cmdRight.BackColor = gColors(clsColors.menuType.SystemControlCmd)
        cmdWrong.BackColor = gColors(clsColors.menuType.SystemControlCmd)

        ClearVP()

        gVF.ShowChapter(0, gUnitOpt)

        Me.ResumeLayout()

        ' The form is hidden and closed before the next screen opens, so that screen does not open
        ' on top of training.
        FormHide(Me, genuForm.Training, mblnActivated)
        Me.Close()

        ' Shutdown takes priority. A saved CorrectEntry reopens the vocabulary editor through the
        ' frame's own handler, and other saves show the continue menu. An unsaved cancel with
        ' nothing learned first stores the user's vocabulary state, reloading the tutorial
        ' beforehand for tutorial units.
        If gNotify.Frame_mblnShutDown Then
            gfrmFrame.ShutDown()
        ElseIf blnSaveMade Then
            If Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
                gfrmFrame.mmuEditVoc_Click(gfrmFrame.mmuEditVoc, New System.EventArgs())
            Else
                gfrmFrame.ShowMenu(clsFrameAction.menuType.ContEnsure)
            End If
        Else
            If blnLearningSeen Then
                gfrmFrame.ShowMenu(clsFrameAction.menuType.ContEnsure)
            Else
                If gUnitOpt.mblnThisIsTutUnit Then
                    gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
                    gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
                Else
                    gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
                End If
                gfrmFrame.ShowMenu(clsFrameAction.menuType.ContEnsure)
            End If
        End If

        Exit Sub

' Errors are only logged at developer level, and Resume Next continues with the line after the
' failing one.
ErrorHandler:
        ErrorMsg(genuErrorLevel.OnlyForDeveloper, New System.ApplicationException(Ty("Fehler beim Abbrechen der Lektion§03519§")), "", "")
        Resume Next
    End Sub

    ''' <summary>
    ''' The map index is read from the menu item's name. Super training is paused before the map
    ''' opens.
    ''' </summary>
    Friend Sub mmuFontMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mmuFontMap_1.Click
        Dim Index As Short = IndexOfName(CType(sender, System.Windows.Forms.ToolStripMenuItem).Name)

        SuperPause()
        gFontMap.Show(Index, frmMedShow)
    End Sub

    ''' <summary>
    ''' Each help and info item pauses Super training, then calls the frame's handler with the
    ''' frame's own menu item as sender, so the frame code runs as if its own menu had been used.
    ''' </summary>
    Friend Sub mmuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuHelpContents.Click

        SuperPause()
        gfrmFrame.mmuHelpContents_Click(gfrmFrame.mmuHelpContents, New System.EventArgs())
    End Sub
    Friend Sub mmuHelpContext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuHelpContext.Click

        SuperPause()
        gfrmFrame.mmuHelpContext_Click(gfrmFrame.mmuHelpContext, New System.EventArgs())
    End Sub
    Friend Sub mmuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuHelpIndex.Click

        SuperPause()
        gfrmFrame.mmuHelpIndex_Click(gfrmFrame.mmuHelpIndex, New System.EventArgs())
    End Sub

    Friend Sub mmuInfoAbbrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuInfoAbbrev.Click
        SuperPause()
        gfrmFrame.mmuInfoAbbrev_Click(gfrmFrame.mmuInfoAbbrev, New System.EventArgs())
    End Sub
    Friend Sub mmuInfoFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuInfoFile.Click
        SuperPause()
        gfrmFrame.mmuInfoFile_Click(gfrmFrame.mmuInfoFile, New System.EventArgs())
    End Sub
    Friend Sub mmuInfoMusic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuInfoMusic.Click
        SuperPause()
        gfrmFrame.mmuInfoMusic_Click(gfrmFrame.mmuInfoMusic, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' PauseBegin and PauseEnd bracket the dialog so time is not counted while options are open.
    ''' Afterwards both panels are redrawn and the form is reactivated, so any changed settings
    ''' become visible.
    ''' </summary>
    Friend Sub mmuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mmuOptions.Click

        PauseBegin()

        'Der gesamte Rest ist nur von der Maske aus ein bischen anders

        gNotify.Options_mblnFromFrame = False

        MousePointerHourglass()
        clsMedia.StopAudio()
        clsMedia.StopVideo()
        ' The options form is shown and its settings applied only if it is not already open.
        If Not frmOptions.Visible Then
            gfrmFrame.ShowWithCmdGen(frmOptions, genuForm.Options)
            OptionsSet()
        End If

        PauseEnd()
        RestorePictures()
        ActivateForm()
    End Sub

    ''' <summary>
    ''' Runs the same redraw as the end of the options handler, without pausing.
    ''' </summary>
    Friend Sub RefreshTextAndIPA() 'Erzwingt einen Redraw des Textes
        RestorePictures()
        ActivateForm()
    End Sub

    Private Sub cmdRecord_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseDown
        StartRecording()
    End Sub

    ''' <summary>
    ''' In exam mode this moves to the next incomplete task. Otherwise, a click before the answer is
    ''' shown stops the question stopwatch, and fate +1 goes to the active fill-in, or to the last
    ''' active one when none is focused.
    ''' </summary>
    Private Sub cmdRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRight.Click
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(gAbfs.IndexOfNextIncomplete(gUnitOpt.mblnExamRunning, gUnitOpt.mintLastAsked), False)
        Else
            If Not mblnAnswerVisible Then PauseStopWatchQ()
            If IsNothing(mActiveFillIn) Then
                MakeFate(1, False, mLastActiveFillIn)
            Else
                MakeFate(1, False, mActiveFillIn)
            End If

            ' The next item follows only when every fill-in has a fate and there is either no
            ' active fill-in or the jump-immediately option is on. Otherwise focus returns to the
            ' input.
            If (mintUnFated = 0) And (IsNothing(mActiveFillIn) Or gOptionsOpt.mblnJumpImmediately) Then
                Me.ToDo(-1, False, False)    'goes to the next
            Else
                SetTheFocus(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Solve works in stages. In exam mode it goes to the task after the last one asked. Otherwise
    ''' the first click only stops the stopwatch. Once nothing is left to solve, further clicks open
    ''' sentences, then info, then move to the next item.
    ''' </summary>
    Private Sub cmdSolve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdSolve.Click
        Try
            If gUnitOpt.mshoLearnMode = 1 Then
                ToDoExam(gUnitOpt.mintLastAsked + 1, False)
            Else
                '-1/4--Check, if this is the first click: If true, stop the watch--------------------
                '------------------------------------------------------------------------------------
                If Not mblnAnswerVisible Then
                    PauseStopWatchQ()
                ElseIf mintUnSolved = 0 And Not mblnSolveHAPI Then

                    '-2/4--Here the cmdSolve shows/edits an information-------------------------------
                    '------------------------------------------------------------------------------------

                    Dim intWhich As Short
                    ' intWhich is 1 when only the first button is enabled, 2 when only the second
                    ' is, and 3 when both are. It stays 0 when the option is off, which falls
                    ' through to the info check.
                    If gOptionsOpt.mblnSolveShowsSent Then
                        intWhich = IIfSho(cmdAddSent(0).Enabled, 1, 0) _
                                 + IIfSho(cmdAddSent(1).Enabled, 2, 0)
                    End If
                    Select Case intWhich
                        Case 1 : cmdAddSent_Click(cmdAddSent(0), New System.EventArgs())
                        Case 2 : cmdAddSent_Click(cmdAddSent(1), New System.EventArgs())
                        ' With both buttons enabled, the side whose next-sentence counter is lower
                        ' is chosen. For example, mintNextSentA 0 and mintNextSentQ 2 pick button
                        ' 1.
                        Case 3 : cmdAddSent_Click(cmdAddSent(IIfSho(mControlBlock.mintNextSentA < mControlBlock.mintNextSentQ, 1, 0)), New System.EventArgs())
                        Case 0
                            If gOptionsOpt.mblnSolveShowsInfo Then
                                intWhich = IIfSho(cmdAddInfo(0).Enabled, 1, 0) _
                                         + IIfSho(cmdAddInfo(1).Enabled, 2, 0)
                            End If
                            Select Case intWhich
                                Case 1 : cmdAddInfo_Click(cmdAddInfo(0), New System.EventArgs())
                                Case 2 : cmdAddInfo_Click(cmdAddInfo(1), New System.EventArgs())
                                Case 3 : cmdAddInfo_Click(cmdAddInfo(IIfSho(mControlBlock.mintNextInfoA < mControlBlock.mintNextInfoQ, 1, 0)), New System.EventArgs())
                                Case 0
                                    If Not IsNothing(mActiveFillIn) Then
                                        FillInFocus(Nothing)
                                        picText(mshoPicQU).Invalidate()     'Preliminary necessary, because Hint Textausgabe
                                    End If
                                    ToDo(-1, False, False)
                                    Exit Sub
                            End Select
                    End Select
                End If

                '-3/4--Here the cmdSolve shows a fillin solution--------------------------------------
                '------------------------------------------------------------------------------------
                'geht:
                '     Zur nächsten Antwort vorwärts (mblnSolveHapi wird gefeuert auf gesetzt)
                'und
                '     Wenn die Antwort gerade editiert wurde: Editierzustand -> Antwortzustand für die Cont-Abfrage

                'BlnSolve heißt, it solves the current phonetical answer
                If mblnSolveHAPI Then
                    ' A pending phonetic solve shows the percentage and clears its flag. Otherwise
                    ' typed text is first committed from the input box, which ReadRtfInput
                    ' requires to have an active fill-in.
                    mblnPerCentActive = True
                    ShowPercent()
                    mblnSolveHAPI = False
                Else
                    If rtfInput.Visible And Not (mActiveFillIn Is Nothing) Then ReadRtfInput()
                End If


                ' A translation task has a single fill-in. The first solve marks it solved, gives
                ' it a fate except in oral training, reprints the question in Super unless it is
                ' kept, reveals the answer and plays its first media. Later clicks skip this
                ' block.
                If mblnTransTask Then
                    If Not mblnAnswerVisible Then
                        mVP(1).FillIns.FillIn(1).mblnSolved = True
                        If meintExactTrainType <> menuExactTrainType.Oral Then
                            FillInFate(mVP(1).FillIns, mVP(1).FillIns.FillIn(1), False)
                        End If
                        CountUnSolved()

                        If meintExactTrainType = menuExactTrainType.Super And Not gUnitOpt.mblnSuperKeepQu Then
                            PrintVoc(genuCT.QU, False, True)
                        End If

                        mblnAnswerVisible = True
                        CalcVP(genuCT.AN, True, 0, False)
                        clsMedia.PlayFirstMx3(gVF, mVP(2), mHalfAN.mshoLang, genuCT.AN, mHalfAN.mstrVocMx, mHalfAN.mstrSentMx, False, False, True, mHalfAN.meintCont)
                        FillInFocus(mVP(1).FillIns.FillIn(1))
                    End If
                ElseIf mVP(1).FillIns.Count > 0 And mintUnSolved > 0 Then
                    ' Solves the next unsolved fill-in after the active one. Nothing happens when
                    ' none is found.
                    Dim ElFillIn As clsFillIn = mVP(1).FillIns.NextUnsolvedFillIn(mActiveFillIn)

                    If Not ElFillIn Is Nothing Then
                        ElFillIn.mblnSolved = True
                        mblnAnswerVisible = True
                        Select Case meintExactTrainType
                            ' Oral copies the solution into the current text. Dictation gives a
                            ' fate, drops the active fill-in and recomputes both panels. The
                            ' remaining types give a fate and recompute the answer panel.
                            Case menuExactTrainType.Oral                 'exact(war auf gesetzt: oral 1 )
                                ElFillIn.mstrCurrent = ElFillIn.mstrSolve
                                CalcVP(genuCT.QU, True, -1, False)   'setzt die Cursor um
                            Case menuExactTrainType.Dictation              'exact
                                FillInFate(mVP(1).FillIns, ElFillIn, False)
                                '(Really don't fate the first...)

                                mActiveFillIn = Nothing
                                CalcVP(genuCT.QU, True, -1, False)   'setzt die Cursor um
                                CalcVP(genuCT.AN, True, 0, False)    'SetFocus will cause a layout
                            Case Else                   'exact(war auf gesetzt: oral 0)
                                FillInFate(mVP(1).FillIns, ElFillIn, False)
                                CalcVP(genuCT.AN, True, 0, False)    'SetFocus will cause a layout
                        End Select
                        CountUnSolved()

                        If meintExactTrainType = menuExactTrainType.Dictation Then
                            ' In dictation, CalcTMFate runs once nothing is unsolved or without a
                            ' fate. Focus then moves on to the next unsolved fill-in, which may be
                            ' Nothing.
                            If mintUnSolved = 0 And mintUnFated = 0 Then
                                CalcTMFate(True)
                            End If
                            Dim ElNextFillIn As clsFillIn = mVP(1).FillIns.NextUnsolvedFillIn(ElFillIn)
                            FillInFocus(ElNextFillIn)
                        Else
                            FillInFocus(ElFillIn)
                            Dim HasCall As Boolean
                            Dim CurCall As clsVMeds = Nothing

                            HasCall = False
                            ' Audio is looked up first through the fill-in's own media signature,
                            ' then through the media of the line that holds it. Nothing plays when
                            ' neither has audio.
                            If Not ElFillIn.mVMedsSignature.IsEmpty Then
                                CurCall = mVP(1).VEntry.VMedsOfSignature(ElFillIn.mVMedsSignature)
                                HasCall = CurCall.HasAud
                            End If
                            If Not HasCall Then
                                Dim CurLin As clsVLin = mVP(1).VEntry.VLinOfFillIn(ElFillIn)
                                If Not CurLin Is Nothing Then
                                    CurCall = CurLin.mVMeds
                                    HasCall = CurCall.HasAud
                                End If
                            End If
                            If HasCall Then
                                clsMedia.PlayCall(gVF, mVP(1), ElFillIn.mintLang, genuCT.QU, genuMTView.Aud, CurCall, False, False, True)
                            End If

                        End If

                        If meintExactTrainType = menuExactTrainType.Oral Then
                            CalcVP(genuCT.QU, True, -1, False)   'setzt die Cursor um
                        End If
                    End If
                End If

                ' Every non-exam solve ends by updating the button caption and setting focus.
                NewSolveCaption()
                SetTheFocus(False)
            End If

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Converts the input box into vocabulary format and stores it only when the text changed. The
    ''' question panel is recomputed only when the box is away from its translation position.
    ''' Requires mActiveFillIn to be set.
    ''' </summary>
    Private Sub ReadRtfInput()
        mRTF.FromControl(rtfInput, gVF.Stys)
        Dim CorrFact As Single = mSpelling.Check(mRTF.mstrText, mVP(1).FillIns, mActiveFillIn, gVF.mstrLang(mActiveFillIn.mintLang), gVF.mshoMainCS(mActiveFillIn.mintLang), gVF.Stys, gOptionsOpt)
        Dim CurrentVocText As String = mRTF.ToVocFormat(gVF.Stys, False, False)
        If mActiveFillIn.mstrCurrent <> CurrentVocText Then
            mActiveFillIn.mstrCurrent = CurrentVocText

            If rtfInput.Left <> mintRtfTransL_Px Or _
               rtfInput.Top <> mintRtfTransT_Px Then
                CalcVP(genuCT.QU, True, -1, False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Mirrors cmdRight_Click: in exam mode it goes back to the previous incomplete task, otherwise
    ''' it applies fate -1 and advances under the same conditions.
    ''' </summary>
    Private Sub cmdWrong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWrong.Click
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(gAbfs.IndexOfPrevIncomplete(gUnitOpt.mblnExamRunning, gUnitOpt.mintLastAsked), False)
        Else
            If Not mblnAnswerVisible Then PauseStopWatchQ()
            If IsNothing(mActiveFillIn) Then
                MakeFate(-1, False, mLastActiveFillIn)
            Else
                MakeFate(-1, False, mActiveFillIn)
            End If

            If (mintUnFated = 0) And (IsNothing(mActiveFillIn) Or gOptionsOpt.mblnJumpImmediately) Then
                Me.ToDo(-1, False, False) 'goes to the next
            Else
                SetTheFocus(True)
            End If
        End If
    End Sub

    Private Sub frmTraining_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PutIntoBox(ByVal vintABox As Integer)
        'Put everything into this box
        Dim intIFillIn As Integer
        Dim ElFillIn As clsFillIn
        Dim shoTemp As Short
        Try

            'Calculate the cfNewFate values for two items
            Select Case vintABox
                ' Cases are tested in order. With mintNBox 5 and a current box of 3: box 6 gives
                ' 2, box 2 gives -1, and box 4 gives 1. Box 0 also matches the second case, but
                ' its fate is forced to 0 below.
                Case mLearnSys.mintNBox + 1 : shoTemp = 2
                Case Is <= Math.Abs(mAbfCur.mintBox) : shoTemp = -1
                Case Else : shoTemp = 1
            End Select

            For intIFillIn = 1 To mVP(1).FillIns.Count
                ElFillIn = mVP(1).FillIns.FillIn(intIFillIn)
                ElFillIn.mblnSolved = True
                If vintABox = 0 Then
                    ElFillIn.mshoFate = 0
                Else
                    ElFillIn.mshoFate = shoTemp
                End If
            Next

            CountUnSolved()

            Me.FillInFocus(Nothing)
            Me.ToDo(vintABox, False, False) 'Use the standard assing procedure to avoid errors with box previous

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub


    ''' <summary>
    ''' Acts only after initialization, while visible, and when the layout concerns this form. A
    ''' Normal window is forced to Maximized, which raises another layout. In any other state, the
    ''' panels are redrawn unless a unit start or continue is pending.
    ''' </summary>
    Private Sub frmTraining_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

        If mblnInitializeDone Then
            'Avoid unnecessary dependencies
            If Not Me.Visible Then Exit Sub
            If Not LayoutAffectsControl(e, Me) Then Exit Sub

            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

            ElseIf Not (gNotify.Train_mblnStartUnit Or _
                gNotify.Train_mblnContinueUnit) Then

                RestorePictures()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the bitmap. The box graphic appears in its place, in front, only when the box option
    ''' is on.
    ''' </summary>
    Private Sub imgBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgBitmap.Click
        imgBitmap.Visible = False
        picBox.Visible = gOptionsOpt.mblnShowBox
        If picBox.Visible Then picBox.BringToFront()
    End Sub

    ''' <summary>
    ''' Applies the style chosen by menu index to the input box. It uses the active fill-in's
    ''' language and scale, or language 0 and scale 0 when no fill-in is active.
    ''' </summary>
    Friend Sub mmuStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mmuStyle_0.Click
        Dim Index As Short = IndexOfName(CType(sender, System.Windows.Forms.ToolStripMenuItem).Name)

        If Not IsNothing(mActiveFillIn) Then
            clsRTF.SetRTFToStyle(rtfInput, gVF.Stys, Index, gVF.MainCS(mActiveFillIn.mintLang), -1, mActiveFillIn.mintScaleAddOfCT(1), gColors, False, 0, clsRTF.menuMeta.None)
        Else
            clsRTF.SetRTFToStyle(rtfInput, gVF.Stys, Index, gVF.MainCS(0), -1, 0, gColors, False, 0, clsRTF.menuMeta.None)
        End If
        SecureSetFocus(rtfInput)
    End Sub

    ''' <summary>
    ''' Only for tutorial units with a positive vocabulary ID; anything else plays the error sound.
    ''' After a Yes, the item's tutorial box, position and next date are overwritten. Super training
    ''' then gets fate 2, and non-exam training proceeds as a click on cmdLearned2.
    ''' </summary>
    Friend Sub mmuTutRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuTutRemove.Click
        If mAbfCur.mintVocID <= 0 Or Not gUnitOpt.mblnThisIsTutUnit Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If

        If MsgBox(Ty("Möchten Sie diese Vokabel aus dem Tutorium streichen?§03520§"), MsgBoxStyle.YesNoCancel) <> VB.MsgBoxResult.Yes Then Exit Sub

        gResults.bytTutBox(mAbfCur.mintVocID) = 254
        gResults.intTutPos(mAbfCur.mintVocID) = 0
        gResults.sngTutNextDate(mAbfCur.mintVocID) = 0
        If meintExactTrainType = menuExactTrainType.Super Then
            mshoSuperFate = 2   'On negative fate for change mask in training
        ElseIf gUnitOpt.mshoLearnMode <> 1 Then
            cmdLearned2_Click(cmdLearned2, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Inserts one special character at the selection, using the style of the current selection
    ''' colour (0 when the colour is DBNull), normalized by ValidStyInd. The character is built as
    ''' vocabulary text, rendered through the shared temporary RTF control, and pasted as RTF.
    ''' Requires mActiveFillIn to be set.
    ''' </summary>
    Private Sub SpecialCharClicked(ByVal vchrIChar As Char)
        Dim shoNewSty As Integer 'Has to be -1 based later !

        Try
            If Me.Visible And rtfInput.Visible And rtfInput.Enabled Then
                If IsDBNull(rtfInput.SelectionColor) Then
                    shoNewSty = 0 '-1 based !
                Else
                    shoNewSty = clsRTF.StyOfCol(rtfInput.SelectionColor) '-1 based !!!
                End If

                shoNewSty = gVF.Stys.ValidStyInd(shoNewSty)

                Dim Temp As String = "[sty " & gVF.Stys.mSty(shoNewSty).mstrShortcut & "]"
                mRTF.FromVocFormat(Temp & vchrIChar, gVF.PreStyOfLang(mActiveFillIn.mintLang, True), True, False, gVF.Stys)

                mRTF.ToControl(clsSpecialChar.mrtfTemp, 0, mActiveFillIn.mintScaleAddOfCT(1), IIfStr(ExamIsRunning, "", mActiveFillIn.mstrSpChMark), gVF.Stys, gVF.MainCS(mActiveFillIn.mintLang), gColors, False)

                rtfInput.SelectedRtf = clsSpecialChar.mrtfTemp.Rtf
                'Makes problems with the active fillin
                SecureSetFocus(rtfInput)

                ' A simulated Shift+Space key-up runs the input's normal key handling as if the
                ' character had been typed, and AddKeyTime counts it as a keystroke.
                rtfInput_KeyUp(rtfInput, New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Space Or System.Windows.Forms.Keys.Shift))
                AddKeyTime()
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    Private Sub picSpecialChar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSpecialChar.MouseDown
        Dim chrIChar As Char
        Dim intIndex As Integer

        chrIChar = mSpecialChar.CharOfMouseDown(picSpecialChar, e, intIndex)
        ' CharOfMouseDown returns NullChar when the click hits no character, and such clicks are
        ' ignored.
        If chrIChar <> ControlChars.NullChar Then
            SpecialCharClicked(chrIChar)
        End If
    End Sub

    Private Sub picBox_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBox.MouseDown
        ' In exam mode the click position selects a task. Otherwise a box can be chosen only once
        ' the answer is visible or solving may be skipped.
        If gUnitOpt.mshoLearnMode = 1 Then
            ToDoExam(mExam.TaskOfPos(e.X, e.Y), False)
        ElseIf mblnAnswerVisible Or gOptionsOpt.mblnSolveOmit Then
            Dim intBox As Integer
            ' The box index comes from the x position and is clamped to 0 through mintNBox+1. For
            ' example, gap 40, width sum 20, minimum 0 and X 100 give 120 \ 40 = 3.
            intBox = MinMaxInt((e.X + mGraphData.mintBaseGapX - mGraphData.mintBaseWSum - CInt(mGraphData.msngPicXMin)) \ mGraphData.mintBaseGapX, 0, mLearnSys.mintNBox + 1)
            PutIntoBox(intBox)
        End If
    End Sub

    Private Sub picText_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picText.DoubleClick
        Dim shoIndex As Short

        shoIndex = picText.GetIndex(CType(sender, System.Windows.Forms.PictureBox))
        Try
            ' Only a double-click on a gap in the question panel acts. Multiple and large choice
            ' fill-ins are reset to their given text with choice 0, then recomputed and refocused.
            If shoIndex = mshoPicQU And mblnMouseDownWasOnGap Then
                If Not IsNothing(mActiveFillIn) Then

                    Select Case mActiveFillIn.meintType
                        Case clsFillIn.menuType.MultipleChoice, clsFillIn.menuType.LargeChoice
                            With mActiveFillIn
                                .mstrCurrent = .mstrGiven
                                .mintCurChoice = 0
                                CalcVP(genuCT.QU, False, -1, True)
                                FillInFocus(mActiveFillIn)
                            End With
                    End Select
                End If
            End If

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.Medium, ex, "", Ty("Fehler beim Aktualisieren der Vokabel§03521§"))
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the whole display in order: positions, help and font-map menus, scale, then the
    ''' layout of both panels. Each panel's usable size is its client size minus an inset on both
    ''' sides; width 800 with inset 10 gives 780.
    ''' </summary>
    Private Sub RestorePictures()
        Try
            Positions()
            gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
            gFontMap.RefreshHelp(gVF, mmuSepFontMap, mmuFontMap(1), mmuFontMap(2), mmuFontMap(3), mmuFontMap(4), mmuFontMap(5))
            EqualizeScale()

            Using grfQU As System.Drawing.Graphics = picText(mshoPicQU).CreateGraphics(), grfAN As System.Drawing.Graphics = picText(mshoPicAN).CreateGraphics()
                mVP(1).Layout(grfQU, genuCT.QU, picText(mshoPicQU).ClientRectangle.Width - 2 * mintInsetX_Px(mshoPicQU), picText(mshoPicQU).ClientRectangle.Height - 2 * mintInsetY_Px(mshoPicQU), mshoScAlX(1), mshoScAlY(1), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, gVF.Stys.msngParaFact(2), Not mblnTransTask, False, gColors, 1, 1)
                mVP(2).Layout(grfAN, genuCT.AN, picText(mshoPicAN).ClientRectangle.Width - 2 * mintInsetX_Px(mshoPicAN), picText(mshoPicAN).ClientRectangle.Height - 2 * mintInsetY_Px(mshoPicAN), mshoScAlX(2), mshoScAlY(2), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, gVF.Stys.msngParaFact(2), Not mblnTransTask, False, gColors, 1, 1)
            End Using
            AdjustPhrYPos()

            If meintExactTrainType <> menuExactTrainType.Dictation Then
                ' mintChangingVsb is a counter rather than a flag, so it stays above zero through
                ' nested scrollbar rebuilds until the outermost one finishes.
                mintChangingVsb += 1
                mVP(1).MakeVsbText(vsbText(mshoPicQU), 0)
                mintChangingVsb -= 1
                PrintVoc(genuCT.QU, True, False)
            End If

            ' Dictation redraws neither panel here, and the answer panel is redrawn only once the
            ' answer is visible.
            If meintExactTrainType <> menuExactTrainType.Dictation And mblnAnswerVisible Then
                mintChangingVsb += 1
                mVP(2).MakeVsbText(vsbText(mshoPicAN), 0)
                mintChangingVsb -= 1
                PrintVoc(genuCT.AN, True, False)
            End If

            SetTheFocus(False)
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

End Class
