Option Strict Off
Option Explicit On

Imports Vokabeltrainer.modMain
Imports System.Drawing.Imaging
Imports Microsoft.DirectX.AudioVideoPlayback
Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reveals or scores the current question. mshoSolved is 0 before judging, 1 after a partly
    ''' wrong Connect answer and 2 once revealed. A press that finds the Connect or MChoice question
    ''' already at 2, or any other training type, falls through to the scoring loop below.
    ''' </summary>
    Private Sub cmdSolve_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSolve.Click
        Dim lngDelayHalf As Integer
        Dim intBox As Integer
        Dim intBoxW As Integer
        Dim i As Integer
        Dim sngMisPoint As Single
        Dim intMisMod As Integer

        ' In View type or learn mode 1, the button moves to the next screen instead of judging; at
        ' the last screen only View type shows a message.
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            If mintIScreen < mintNScreens Then
                mScreens.mintNextScreen = mintIScreen + 1
                ToDoExam(False)
            ElseIf gUnitOpt.meintTrainType = genuTT.View Then
                MsgBox(Ty("Sie sind am Ende der Liste angelangt. Wenn Sie die Lektion beenden und diese Vokabeln nicht weiter ansehen möchten, verwenden Sie das Menü 'Lektion / Abbrechen'.§00188§"))
            End If
        Else
            Select Case gUnitOpt.meintTrainType
                Case genuTT.View
                Case genuTT.Connect
                    If Not (mshoSolved = 2) Then
                        Dim shoCorrect As Short = 0
                        Dim shoWrong As Short = 0

                        ' Despite its name, shoCorrect counts every drawn link (any nonzero
                        ' entry), while shoWrong counts positive links that IsCorrectLink rejects.
                        For i = 1 To mshoThisConQu
                            ' Check correctness
                            If mshoLinkLR(i) <> 0 Then shoCorrect += 1
                            If mshoLinkLR(i) > 0 And Not IsCorrectLink(i) Then shoWrong += 1
                        Next i
                        cmdHint.Visible = False
                        ' With no link drawn, all judging buttons are enabled; otherwise only
                        ' cmdLearned is.
                        If shoCorrect = 0 Then EnableRightWrongLearned(True) Else cmdLearned.Enabled = True
                        mStopWatchQ.SWPause()
                        ' Only a first press with links drawn and at least one of them wrong stops
                        ' at stage 1 and keeps the solve caption. For example, 4 links with 1
                        ' wrong go from 0 to 1, and the next press goes to 2; a fully correct set
                        ' goes straight to 2.
                        If mshoSolved = 0 And shoCorrect > 0 And shoWrong > 0 Then
                            mshoSolved = 1
                            cmdSolve.Text = mstrSolveText
                            mshoLinkFrom = 0
                            mshoLinkTo = 0
                        Else
                            mshoSolved = 2
                            cmdSolve.Text = mstrContText
                            mshoLinkFrom = 0
                            mshoLinkTo = 0
                        End If
                        ' The drag endpoints are cleared first so ShowLinks draws no half-made
                        ' link.
                        ShowLinks()

                        SetFocusAwayFromCmd()
                        ' Leaving here keeps this press from scoring; scoring waits for the press
                        ' made while mshoSolved is 2.
                        Exit Sub
                    End If
                ' Multiple choice keeps its single chosen answer in entry 1 of the link arrays,
                ' and one press reveals it.
                Case genuTT.MChoice
                    If Not (mshoSolved = 2) Then
                        mshoSolved = 2
                        cmdHint.Visible = False
                        cmdSolve.Text = mstrContText
                        EnableRightWrongLearned(True)
                        mStopWatchQ.SWPause()
                        mshoLinkFrom = 0
                        mshoLinkTo = 0
                        ShowLinks()

                        ' Highlights the judging button that matches the result, so the likely
                        ' verdict is preselected.
                        If IsCorrectLink(1) Then
                            cmdRight.BackColor = gColors(clsColors.menuType.SystemControlCmdHighlight)
                            cmdWrong.BackColor = gColors(clsColors.menuType.SystemControlCmd)
                        Else
                            cmdWrong.BackColor = gColors(clsColors.menuType.SystemControlCmdHighlight)
                            cmdRight.BackColor = gColors(clsColors.menuType.SystemControlCmd)
                        End If

                        SetFocusAwayFromCmd()
                        ' Audio mode slot 6: 1 plays the correct answer's media, 2 plays the
                        ' chosen answer only if it is right, 3 always plays the chosen answer, and
                        ' other values play nothing.
                        Select Case gOptionsOpt.mshoAudioPlayMode(6)
                            Case 1
                                PlayMedOfFirstMx3Call(mshoCorrectLink(1), False, True)
                            Case 2
                                If IsCorrectLink(1) Then
                                    PlayMedOfFirstMx3Call(mshoLinkLR(1), False, True)
                                End If
                            Case 3
                                PlayMedOfFirstMx3Call(mshoLinkLR(1), False, True)
                        End Select
                        Exit Sub
                    End If
            End Select

            ' Scores each question row. mintHalfOfPic maps the row to a half index, and only
            ' halves up to mshoThisConQuR are moved or counted.
            For i = 1 To mshoThisConQu
                lngDelayHalf = mintHalfOfPic(i)
                If lngDelayHalf <= mshoThisConQuR Then
                    With gAbfs.mAbf(mHalf(lngDelayHalf).mintAbfNum)
                        ' A correct answer counts only if no hint was given for that row; a hinted
                        ' correct answer is scored as a mistake.
                        If IsCorrectLink(i) And Not mblnHintGiven(i) Then
                            ' A negative box number marks a mistake already counted for this item,
                            ' and Abs clears that mark.
                            .mintBox = Math.Abs(.mintBox)
                            intBox = .mintBox
                            ' The learned slot is refreshed before the jump so the graph starts
                            ' from the current learned count.
                            mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                            ' RBox gives the box after a right answer. Beyond mintNBox the item
                            ' counts as learned: it goes to box mintNBox+1 with no delay, and
                            ' learned rises by one with 3 bonus points.
                            If mLearnSys.RBox(intBox) <= mLearnSys.mintNBox Then
                                GraphJumpCall(intBox, mLearnSys.RBox(intBox))
                                mGraphStateLearn.mintVocCount(intBox) -= 1
                                ' The wait before the item comes back scales with the rows per
                                ' screen, truncated by Int; RDelay 2.5 with mshoNConQuR 3 gives
                                ' Int(7.5) = 7.
                                mintDelayHalf(lngDelayHalf) = Int(mLearnSys.RDelay(intBox) * gUnitOpt.mshoNConQuR)
                                .mintBox = mLearnSys.RBox(intBox)
                                mGraphStateLearn.mintVocCount(.mintBox) += 1
                            Else
                                GraphJumpCall(intBox, mLearnSys.mintNBox + 1)
                                mGraphStateLearn.mintVocCount(intBox) -= 1
                                .mintBox = mLearnSys.mintNBox + 1
                                mintDelayHalf(lngDelayHalf) = 0
                                gUnitOpt.mintLearned += 1
                                mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                                gUnitOpt.mintPoints += 3
                            End If
                            ' Each right answer earns 7 points plus PassiveRDelay/5 passed through
                            ' MinMaxInt with limits 0 and 5.
                            gUnitOpt.mintPoints += 7 + MinMaxInt(mLearnSys.PassiveRDelay(intBox) / 5, 0, 5)
                        Else
                            ' blnMisYet means this item's mistake was already counted. Boxes that
                            ' BoxRWLearned reports reset it, so a miss there is charged in full
                            ' again.
                            Dim blnMisYet As Boolean = .mintBox < 0
                            intBox = Math.Abs(.mintBox)
                            If mLearnSys.BoxRWLearned(intBox) Then blnMisYet = False
                            ' A first mistake always costs points; a repeated one costs only when
                            ' mshoMisCountFirst is above 0.
                            If Not blnMisYet Or gOptionsOpt.mshoMisCountFirst > 0 Then
                                sngMisPoint = 5
                                ' With mode 2 a repeated mistake costs 2.5; the integer total is
                                ' rounded back to a whole number after subtraction.
                                If blnMisYet And gOptionsOpt.mshoMisCountFirst = 2 Then sngMisPoint /= 2
                                gUnitOpt.mintPoints -= sngMisPoint

                                ' The mistake weight starts at 100. For box 4 with throw-back and
                                ' extra both on it is 300 + 100 = 400, halved to 200 for a repeat
                                ' under mode 2; box 1 stays at 100.
                                intMisMod = 100
                                If Math.Abs(intBox) > 1 Then
                                    If gOptionsOpt.mblnMisThrowBack Then intMisMod = 100 * (Math.Abs(intBox) - 1)
                                    If gOptionsOpt.mblnMisExtra Then intMisMod += 100
                                End If
                                If blnMisYet And gOptionsOpt.mshoMisCountFirst = 2 Then intMisMod \= 2
                                .mintMis += intMisMod
                            End If
                            ' Clears the already-counted mark so the box number is positive again
                            ' before moving.
                            .mintBox = Math.Abs(.mintBox)
                            intBox = .mintBox
                            ' WBox gives the box after a wrong answer under the throw-back option.
                            ' A target past mintNBox is treated as learned, as in the right-answer
                            ' path but without points.
                            intBoxW = mLearnSys.WBox(intBox, gOptionsOpt.mblnMisThrowBack)
                            If intBoxW <= mLearnSys.mintNBox Then
                                If intBox <> intBoxW Then
                                    .mintBox = intBoxW
                                    GraphJumpCall(intBox, .mintBox)
                                    mGraphStateLearn.mintVocCount(intBox) -= 1
                                    mGraphStateLearn.mintVocCount(.mintBox) += 1
                                End If
                                ' The delay comes from the box the item was in before the move,
                                ' since intBox still holds the old number.
                                mintDelayHalf(lngDelayHalf) = Int(mLearnSys.WDelay(intBox, gOptionsOpt.mblnMisThrowBack) * gUnitOpt.mshoNConQuR)
                            Else
                                mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                                GraphJumpCall(intBox, mLearnSys.mintNBox + 1)
                                .mintBox = mLearnSys.mintNBox + 1
                                mGraphStateLearn.mintVocCount(intBox) -= 1
                                gUnitOpt.mintLearned += 1
                                mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
                                mintDelayHalf(lngDelayHalf) = 0
                            End If
                        End If
                        ' Every scored item's try count rises, and points and progress are redrawn
                        ' after each item.
                        .mintTry += 1
                        If mUnitStat.HasPoints Then mUnitStat.ShowPoints(gUnitOpt.mintPoints)
                        If mUnitStat.HasProgress Then ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
                    End With
                End If
            Next

            ' Repaints the box graph and moves on to the next question.
            picBox.Invalidate()
            ToDo(False)
        End If

    End Sub

    ''' <summary>
    ''' In View type or learn mode 1 this jumps to the last screen; otherwise it acts exactly like
    ''' the solve button.
    ''' </summary>
    Private Sub cmdSolve2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSolve2.Click
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            mScreens.mintNextScreen = mintNScreens
            ToDoExam(False)
        Else
            cmdSolve_Click(eventSender, eventArgs)
        End If
    End Sub

    ''' <summary>
    ''' In View type or learn mode 1 this steps back a screen. After a multiple-choice reveal, -1
    ''' marks the answer as wrong and the solve handler scores it; Connect hands over to
    ''' cmdWrong2_Click.
    ''' </summary>
    Private Sub cmdWrong_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrong.Click
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            If mScreens.SetPreviousScreen(mintIScreen, mintNScreens, gUnitOpt) Then
                ToDoExam(False)
            End If
        Else
            If gUnitOpt.meintTrainType = genuTT.MChoice And mshoSolved > 0 Then
                mshoLinkLR(1) = -1
                cmdSolve_Click(cmdSolve, New System.EventArgs())
            End If
            If gUnitOpt.meintTrainType = genuTT.Connect And mshoSolved > 0 Then
                cmdWrong2_Click(cmdWrong2, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Jumps to the first screen in View type or learn mode 1. Otherwise, after a Connect reveal
    ''' all links are erased before scoring, so every row goes through the mistake path.
    ''' </summary>
    Private Sub cmdWrong2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWrong2.Click
        Dim i As Short

        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            If mScreens.SetFirstScreen(mintIScreen, mintNScreens, gUnitOpt) Then
                ToDoExam(False)
            End If
        Else
            If gUnitOpt.meintTrainType = genuTT.Connect And mshoSolved > 0 Then
                For i = 1 To mshoThisConQu
                    mshoLinkLR(i) = 0
                Next i
                cmdSolve_Click(cmdSolve, New System.EventArgs())
            Else
                ' The Connect-and-solved test picks opposite branches here and in cmdWrong_Click,
                ' so the two handlers never call each other in a loop.
                cmdWrong_Click(eventSender, eventArgs)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key down and key up share KeyCommand; the flag says whether the key is pressed.
    ''' </summary>
    Friend Sub frmConnect_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        KeyCommand(eventArgs, True)
    End Sub

    Friend Sub ViewNextAudioFile()

    End Sub

    Friend Sub frmConnect_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        KeyPressCmd(eventArgs)
    End Sub

    Friend Sub frmConnect_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        KeyCommand(eventArgs, False)
    End Sub

    Private Sub frmConnect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Don´t do initialisation here - see frmFrame.ShowWithCmdGen
    End Sub

    ''' <summary>
    ''' Clicks are ignored once the answer is revealed or while no question is running.
    ''' </summary>
    Private Sub frmConnect_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim shoIndex As Short

        If mshoSolved > 0 Or Not mblnAbfRunning Then Exit Sub

        Select Case gUnitOpt.meintTrainType
            Case genuTT.Connect
                ConnectMouseDown(eventArgs)
            Case genuTT.MChoice
                shoIndex = CalcTextNum(eventArgs.X, eventArgs.Y, True)
                If shoIndex > 1 Then
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Any exception raised while hovering is swallowed so mouse movement never interrupts the
    ''' session.
    ''' </summary>
    Private Sub frmConnect_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            Dim shoIndex As Short
            Dim blnShowNowOld As Boolean

            If Not mblnAbfRunning Then Exit Sub

            Select Case gUnitOpt.meintTrainType
                Case genuTT.Connect
                    ConnectMouseMove(eventArgs)
                Case genuTT.MChoice
                Case genuTT.View
                    ' In View type, hovering over a hidden text can play its audio. Its half is
                    ' shown only for this one ViewVisibles pass: the old flag is saved, set, and
                    ' restored afterward.
                    shoIndex = CalcTextNum(eventArgs.X, eventArgs.Y, False)
                    If shoIndex > 0 AndAlso Not picText(shoIndex).Visible Then
                        Select Case gOptionsOpt.mshoAudioPlayMode(0)
                            Case 1, 2
                                PlayMedOfFirstMx3Call(shoIndex, False, True)
                        End Select
                    End If
                    ' When no text is hit, shoIndex is 0 and the flag at mintHalfOfPic(0) is saved
                    ' and written back unchanged.
                    blnShowNowOld = mblnViewNow(mintHalfOfPic(shoIndex))
                    If shoIndex > 0 Then mblnViewNow(mintHalfOfPic(shoIndex)) = True
                    ViewVisibles()
                    mblnViewNow(mintHalfOfPic(shoIndex)) = blnShowNowOld
                Case genuTT.Super
                Case genuTT.Train
                Case genuTT.Dictation
            End Select
        Catch e As System.Exception

        End Try

    End Sub


    Private Sub frmConnect_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If gUnitOpt.meintTrainType = genuTT.Connect Then ConnectMouseUp(eventArgs)
    End Sub

    ''' <summary>
    ''' Closing by the user runs the cancel menu logic instead, which hides and closes the form
    ''' itself, so the original close is cancelled.
    ''' </summary>
    Private Sub frmConnect_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If UserIsClosing(Me, eventArgs) Then
            Me.mmuCancel_Click(Me.mmuCancel, New System.EventArgs())
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Reacts only after initialisation, while visible, and when the layout change concerns this
    ''' form; a restored window is forced back to maximized.
    ''' </summary>
    Private Sub frmConnect_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

        'CONTROLAYOUT: with every one control one has to check if this is OK
        If mblnInitializeDone Then
            If Me.Visible = False Then Exit Sub
            If Not LayoutAffectsControl(eventArgs, Me) Then Exit Sub
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            ElseIf Not gNotify.Train_mblnStartUnit And Not gNotify.Train_mblnContinueUnit Then 'this is a problem when the users want to go out of a unit in order to organize the desctop
                ' While autostarted or earlier closed, the unit has no "delay" time 
                RestorePictures()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the picture hides it and shows the box graph if the options allow it.
    ''' </summary>
    Private Sub imgBitmap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgBitmap.Click
        imgBitmap.Visible = False
        picBox.Visible = gOptionsOpt.mblnShowBox
        If picBox.Visible Then picBox.BringToFront()
    End Sub

    Private Sub lblInfoCapt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInfoCapt.Click
        Dim Index As Short = lblInfoCapt.GetIndex(eventSender)

    End Sub


    ''' <summary>
    ''' In multiple choice before judging, clicking a key label above index 1 selects that answer
    ''' and reveals it at once. In View type the label's first character is replayed as a key press.
    ''' </summary>
    Private Sub lblKeyCode_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblKeyCode.MouseDown
        Dim shoIndex As Short = lblKeyCode.GetIndex(eventSender)

        If gUnitOpt.meintTrainType = genuTT.MChoice And mshoSolved = 0 And shoIndex > 1 Then
            mshoLinkFrom = 1
            mshoLinkTo = shoIndex
            mshoLinkLR(1) = shoIndex
            MChoiceDrawDot(0, mshoLinkTo, 1)
            cmdSolve_Click(cmdSolve, New System.EventArgs())
        End If

        If gUnitOpt.meintTrainType = genuTT.View Then
            If lblKeyCode(shoIndex).Text <> "" Then
                Dim e As New System.Windows.Forms.KeyPressEventArgs(CChar(lblKeyCode(shoIndex).Text))
                KeyPressCmd(e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ends the unit. It decides whether to save, stops playback, optionally shows the evaluation,
    ''' clears the pictures, and then picks where the application goes next.
    ''' </summary>
    Friend Sub mmuCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuCancel.Click
        On Error GoTo ErrorHandler
        Dim blnWasLearned, blnSaveResult As Boolean

        ValidateControls(Me)

        TimeAdd()
        blnSaveResult = False
        ' A pending correct-entry action always saves and arranges for the unit to continue
        ' afterward.
        If gNotify.Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
            blnSaveResult = True
            gNotify.Frame_mAction.SetContUnit(gNotify.Train_mstrSaveUnitPathFile, gUnitOpt.mblnThisIsTutUnit)
        ElseIf gUnitOpt.mblnExamRunning Or gUnitOpt.mshoLearnMode = 0 Then
            ' Asks only if items remain unlearned; Cancel aborts the whole cancel and drops any
            ' pending action or shutdown.
            If gUnitOpt.mintLearned < gAbfs.Count Then
                Select Case gUnitOpt.SaveUnitMsg()
                    Case MsgBoxResult.Cancel
                        gNotify.Frame_mAction.Clear()
                        gNotify.Frame_mblnShutDown = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        blnSaveResult = True
                    Case Else
                        blnSaveResult = False
                End Select
            End If
        End If

        ' Evaluation is offered only when something was learned and the unit is not being saved
        ' for later.
        blnWasLearned = (gUnitOpt.mintLearned > 0) And Not blnSaveResult
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then PreserveScreen()
        mblnAbfRunning = False
        tmrExam.Enabled = False
        clsMedia.StopAudio()
        clsMedia.StopVideo()
        If frmMedShow.Visible Then frmMedShow.HideForm()
        gMusic.Play(clsMusic.menuEvent.Session, genuTT.None)

        ' Saving keeps the unit file, while not saving deletes it; the filter mode keeps only bit
        ' 0.
        If blnSaveResult Then
            SaveVT3UnitLocal()
            'in FilterModus the _Aufhalten was not taken back, so after a cancel all was filtered (untranslated vocs too)
            gVFUserOpt.mshoFilterMode = gVFUserOpt.mshoFilterMode And 1
            FormHide(Me, genuForm.Connect, mblnActivated)
            Me.Close()
        Else
            SecureKill(gNotify.Train_mstrSaveUnitPathFile)
        End If
        If Not gNotify.Frame_mblnShutDown And Not blnSaveResult Then
            ' An interrupted learn-mode exam puts back the stored exam results and recounts the
            ' learned items from them.
            If gUnitOpt.mshoLearnMode = 1 And gUnitOpt.meintTrainType <> genuTT.View And Not gUnitOpt.mblnExamRunning Then
                gAbfs.RestoreExamResult()
                gUnitOpt.mintLearned = gAbfs.PrepareEvalForConnectExam()
                blnWasLearned = gUnitOpt.mintLearned > 0
            End If
            If blnWasLearned Then
                ' View type rewards points from PrepareEvalForView(15); a session with nothing
                ' learned resets its time sum.
                If gUnitOpt.meintTrainType = genuTT.View Then gUnitOpt.mintPoints = gAbfs.PrepareEvalForView(15)
            Else
                gUnitOpt.mintTimeSum = 0
            End If
            If blnWasLearned Then
                gNotify.Evaluate_mblnEvaluationMade = False
                gNotify.Evaluate_mintLearnSysNBox = mLearnSys.mintNBox
                gfrmFrame.ShowWithCmdGen(frmEvaluate, genuForm.Evaluate)
            End If
        End If

        ' Every loaded text picture is hidden and marked for clearing so the next unit starts
        ' blank.
        MousePointerHourglass()
        Me.SuspendLayout()

        lblShpMC(0).Visible = False
        lblShpMC(1).Visible = False

        For i As Short = 1 To mshoNPicLoaded
            mblnPicTextClear(i) = True
            picText(i).Visible = False
            vsbText(i).Visible = False
        Next

        ClearVP()
        gVF.ShowChapter(0, gUnitOpt)

        mGraphStateLearn.mblnVisible = False
        mblnPicConnectClear = True
        picConnect.Invalidate()

        Me.ResumeLayout()
        FormHide(Me, genuForm.Connect, mblnActivated)
        Me.Close()

        ' Next step: shutdown, the entry editor for a correct-entry action, the menu after saving
        ' or evaluating, or else the user data is saved (tutorial units reloaded first) before the
        ' menu.
        If gNotify.Frame_mblnShutDown Then
            gfrmFrame.ShutDown()
        ElseIf blnSaveResult Then
            If gNotify.Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
                gfrmFrame.mmuEditVoc_Click(gfrmFrame.mmuEditVoc, New System.EventArgs())
            Else
                gfrmFrame.ShowMenu(3, 3)
            End If
        ElseIf blnWasLearned Then
            gfrmFrame.ShowMenu(3, 3)
        Else
            If gUnitOpt.mblnThisIsTutUnit Then
                gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
            Else
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
            End If
            FormHide(Me, genuForm.Connect, mblnActivated)
            Me.Close()
            gfrmFrame.ShowMenu(3, 3)
        End If

        Exit Sub
' Errors are reported, and Resume Next continues with the following statement so cleanup still
' runs.
ErrorHandler:
        ErrorMsg(genuErrorLevel.OnlyForDeveloper, New System.ApplicationException(Ty("Fehler beim Abbrechen der Lektion§00201§")), "", "")
        Resume Next
    End Sub

    ''' <summary>
    ''' Saves the unit when at least the configured minutes have passed since the last save; 5
    ''' minutes means 300 seconds.
    ''' </summary>
    Private Sub AutoSaveCheck()
        If gOptionsOpt.mblnAutoSaveUnit Then
            If Now().Subtract(gNotify.Train_mdtmSaveUnitDate).TotalSeconds >= 60 * gOptionsOpt.mshoAutoSaveUnitMin Then SaveVT3UnitLocal()
        End If
    End Sub

    Friend Sub mmuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpContents.Click
        gfrmFrame.mmuHelpContents_Click(gfrmFrame.mmuHelpContents, New System.EventArgs())
    End Sub


    Friend Sub mmuHelpContext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpContext.Click
        gfrmFrame.mmuHelpContext_Click(gfrmFrame.mmuHelpContext, New System.EventArgs())
    End Sub

    Friend Sub mmuHelpIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpIndex.Click
        gfrmFrame.mmuHelpIndex_Click(gfrmFrame.mmuHelpIndex, New System.EventArgs())
    End Sub

    Friend Sub mmuInfoAbbrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInfoAbbrev.Click
        gfrmFrame.mmuInfoAbbrev_Click(gfrmFrame.mmuInfoAbbrev, New System.EventArgs())
    End Sub

    Friend Sub mmuInfoFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInfoFile.Click
        gfrmFrame.mmuInfoFile_Click(gfrmFrame.mmuInfoFile, New System.EventArgs())
    End Sub


    Friend Sub mmuInfoMusic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInfoMusic.Click
        gfrmFrame.mmuInfoMusic_Click(gfrmFrame.mmuInfoMusic, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Training is paused and media stopped while options are open, then settings are reapplied and
    ''' the pictures redrawn.
    ''' </summary>
    Friend Sub mmuOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuOptions.Click
        PauseBegin()
        gNotify.Options_mblnFromFrame = False
        MousePointerHourglass()
        clsMedia.StopAudio()
        clsMedia.StopVideo()

        If Not frmOptions.Visible Then
            gfrmFrame.ShowWithCmdGen(frmOptions, genuForm.Options)
            OptionsSet()
        End If
        PauseEnd()
        RestorePictures()
        ActivateForm()
    End Sub

    Friend Sub RefreshTextAndIPA()
        RestorePictures()
        ActivateForm()
    End Sub


    ''' <summary>
    ''' In View type or learn mode 1, a click picks a screen: -1 only marks the current one and 0
    ''' does nothing. Otherwise, once revealed or when solving is skipped, it picks a box column.
    ''' </summary>
    Private Sub picBox_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picBox.MouseDown
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            mScreens.mintNextScreen = mExam.TaskOfPos(eventArgs.X, eventArgs.Y)
            Select Case mScreens.mintNextScreen
                Case -1
                    mExam.intCurTask = mintIScreen
                    picBox.Invalidate()
                Case Is > 0
                    ToDoExam(False)
            End Select
        ElseIf mshoSolved > 0 Or gOptionsOpt.mblnSolveOmit Then
            Dim i As Integer
            ' The column is X shifted by one gap minus the base widths, divided by the gap. With
            ' gap 40, base sum 100, minimum 0 and X 185: Int(125/40) = 3, limited by MinMaxInt to
            ' 0..mintNBox+1.
            i = MinMaxInt(Int((eventArgs.X + mGraphData.mintBaseGapX - mGraphData.mintBaseWSum - mGraphData.msngPicXMin) / mGraphData.mintBaseGapX), 0, mLearnSys.mintNBox + 1)
            PutIntoBox(i)
        End If
    End Sub

    Private Sub picConnect_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picConnect.MouseDown
        ' Adds the control's offset so the form handler receives form coordinates; click count and
        ' wheel delta are passed as 0.
        frmConnect_MouseDown(Me, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X + picConnect.Left, eventArgs.Y + picConnect.Top, 0))
    End Sub

    Private Sub picConnect_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picConnect.MouseMove
        frmConnect_MouseMove(Me, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X + picConnect.Left, eventArgs.Y + picConnect.Top, 0))
    End Sub

    Private Sub picConnect_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picConnect.MouseUp
        frmConnect_MouseUp(Me, New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X + picConnect.Left, eventArgs.Y + picConnect.Top, 0))
    End Sub


    Private Sub picText_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picText.DoubleClick

    End Sub


    ''' <summary>
    ''' A left click in multiple choice selects an option above index 1; index 1 can never be
    ''' chosen. Solving waits until no media was played.
    ''' </summary>
    Private Sub picText_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picText.MouseDown
        Dim shoIndexText As Short = picText.GetIndex(eventSender)

        If gUnitOpt.meintTrainType = genuTT.MChoice And mshoSolved = 0 And shoIndexText > 1 And eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            mshoLinkFrom = 1
            mshoLinkTo = shoIndexText
            mshoLinkLR(1) = shoIndexText
            MChoiceDrawDot(0, mshoLinkTo, 1)
            Refresh()
        End If

        Dim lngDelayHalf As Integer
        Dim genuCT As modMain.genuCT
        Dim intLang As Short
        Dim shoIndex As Short
        Dim shoInset As Short

        lngDelayHalf = mintHalfOfPic(shoIndexText)

        ' Half index 0 means the picture holds no half, so there is nothing to hit-test.
        If lngDelayHalf = 0 Then Exit Sub

        ActivateHalf(lngDelayHalf, False)

        GetValues(lngDelayHalf, intLang, genuCT, shoIndex, shoInset)
        ' Turns the click into text coordinates by removing the inset and adding the scroll offset
        ' of the view part.
        Dim x As Integer = eventArgs.X - mintInsetX_Px(shoInset)
        Dim y As Integer = eventArgs.Y + mVP(lngDelayHalf).mintCurTop - mintInsetY_Px(shoInset)
        If mVP(lngDelayHalf).mintNPrin = 0 Then Exit Sub
        Dim playedMedia As Boolean = False
        Dim prt As clsMedia.menuCheckFor
        Dim i As Short = 0
        ' Tests for a symbol hit first, then a text hit, stopping at the first result that plays
        ' media or opens info; at most two passes run.
        Do
            i += 1
            Select Case i
                Case 1
                    prt = clsMedia.menuCheckFor.Symbol
                Case 2
                    prt = clsMedia.menuCheckFor.Text
            End Select
            Select Case clsMedia.PlayMediaOrInfo(gVF, mVP(lngDelayHalf), mHalf(lngDelayHalf).mshoLang, x, y, eventArgs.Button, prt, Me)
                Case clsMedia.menuResult.MediaPlayed
                    playedMedia = True
                    Exit Do
                Case clsMedia.menuResult.SymbolInf
                    playedMedia = True
                    CalcVP(lngDelayHalf, True, -1)
                    Exit Do
                Case clsMedia.menuResult.SymbolPhr
                    playedMedia = True
                    If genuCT = modMain.genuCT.QU Then
                        cmdAddSent_Click(mControlBlock.cmdAddSentQ1(), New System.EventArgs())
                    Else
                        cmdAddSent_Click(mControlBlock.cmdAddSentA1(), New System.EventArgs())
                    End If
                    Exit Do
            End Select
        Loop Until (i > 1)

        ' A plain click in View type sets the reveal flag with the left button and clears it with
        ' others, with audio for modes 3 and 4. In multiple choice a left click solves.
        If Not playedMedia Then
            Select Case gUnitOpt.meintTrainType
                Case genuTT.View
                    mblnViewNow(CInt(mintHalfOfPic(shoIndexText))) = (eventArgs.Button = System.Windows.Forms.MouseButtons.Left)
                    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
                        Select Case gOptionsOpt.mshoAudioPlayMode(0)
                            Case 3, 4
                                clsMedia.PlayFirstMx3(gVF, mVP(lngDelayHalf), mHalf(lngDelayHalf).mshoLang, genuCT, mHalf(lngDelayHalf).mstrVocMx, mHalf(lngDelayHalf).mstrSentMx, True, False, False, mHalf(lngDelayHalf).meintCont)
                        End Select
                    End If
                Case genuTT.MChoice
                    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then cmdSolve_Click(cmdSolve, New System.EventArgs())
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Lets the view part handle its own hover first, then forwards the move in form coordinates
    ''' for the training-type behaviour.
    ''' </summary>
    Private Sub picText_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picText.MouseMove
        Dim shoIndex As Short = picText.GetIndex(eventSender)
        Dim lngDelayHalf As Integer

        lngDelayHalf = mintHalfOfPic(shoIndex)
        If lngDelayHalf = 0 Then Exit Sub

        Dim intLang, shoHalfIndex, shoInset As Short
        Dim genuCT As modMain.genuCT
        GetValues(lngDelayHalf, intLang, genuCT, shoHalfIndex, shoInset)

        If Not (mVP(lngDelayHalf) Is Nothing) Then
            mVP(lngDelayHalf).Pic_MouseMove(picText(shoIndex), eventArgs, mintInsetX_Px(shoInset), mintInsetY_Px(shoInset), True, gUnitOpt.mblnHapiUse)
        End If

        eventArgs = New System.Windows.Forms.MouseEventArgs(eventArgs.Button, 0, eventArgs.X + picText(shoIndex).Left, eventArgs.Y + picText(shoIndex).Top, 0)
        frmConnect_MouseMove(Me, eventArgs)
    End Sub

End Class
