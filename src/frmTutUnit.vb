' Runs one lesson of a vocabulary tutorial. On first activation it loads the tutorial, shows its
' state, and computes the next unit's vocabulary selection, which it displays as a chapter tree in
' picChapDir and as a box graph in picBox. Text box edits, Skip and the options dialog all lead
' into NextUnit, which reloads, advances, selects, filters and redraws. The counter mintChanging
' is raised around programmatic work so that button and text box handlers return at once instead
' of starting NextUnit again. When NextUnit finds no further unit, TutEnd removes the tutorial and
' hides the form; during activation this is deferred through mblnShowTutEnd to CallShow.
Partial Friend Class frmTutUnit
    Inherits System.Windows.Forms.Form
    Private Const meintForm As genuForm = genuForm.TutUnit
    ''' <summary>
    ''' While False, ExitLayout makes every layout handler return early, and vsbChapDir_ValueChanged
    ''' also exits.
    ''' </summary>
    Private mblnInitializeDone As Boolean
    ''' <summary>
    ''' Set by the first Activated event so the setup in frmTutUnit_Activated runs only once; handed
    ''' to FormHide when hiding.
    ''' </summary>
    Private mblnActivated As Boolean

    'maximale Einheitsgröße:
    Private Const mintTUT_UNIT_SIZE_MAX As Integer = 1000
    Private Const mintTUT_UNIT_SIZE_PREF As Integer = 30

    ''' <summary>
    ''' Set by NextUnit when the tutorial has ended during activation; CallShow runs TutEnd after
    ''' the show call returns.
    ''' </summary>
    Private mblnShowTutEnd As Boolean

    ''' <summary>
    ''' Unit size box used by every model except Leitner; ShowState fills it and NextUnit and
    ''' MakeSelection read it with ToInt.
    ''' </summary>
    Private mTxtSel As clsTxtNum
    ''' <summary>
    ''' Leitner model only: number of new vocabulary for the unit, passed to gTutorial.NextUnit
    ''' together with mTxtRepeatVocs.
    ''' </summary>
    Private mTxtNewVocs As clsTxtNum
    Private mTxtRepeatVocs As clsTxtNum

    ''' <summary>
    ''' Cached layout of the box graph; RefreshGraph recomputes it whenever the box count or picBox
    ''' client size differ from the stored values.
    ''' </summary>
    Private mGraphData As clsGraphData
    ''' <summary>
    ''' Vocabulary counts painted by picBox_Paint; mblnVisible False keeps the graph hidden until
    ''' RefreshGraph sets it again.
    ''' </summary>
    Private mGraphState As New clsGraphState

    ''' <summary>
    ''' Chapter tree for the current unit, rebuilt by NextUnit; its blnMade flag gates painting and
    ''' mouse handling in picChapDir.
    ''' </summary>
    Private mChapDirs As clsChapDirs

    ''' <summary>
    ''' True only after NextUnit has built the chapter tree; cleared by ActivateForm and HideForm so
    ''' layout handlers do not redraw stale data.
    ''' </summary>
    Private mblnPicChapDirActive As Boolean
	''' <summary>
	''' Reset on first activation; cmdSkip_Click asks for confirmation only while it is below 2, so
	''' from the third skip on no question is asked.
	''' </summary>
	Private mintSkipWarning As Integer 'Zähler für Warnmeldung bei Skip
	''' <summary>
	''' Nesting counter, not a flag: each raise must be paired with a decrement, including on early
	''' exits, or all guarded handlers stay blocked.
	''' </summary>
	Private mintChanging As Integer
	Private mblnChanging As Boolean

    ''' <summary>
    ''' Clears the deferred-end flag, then shows the form; if activation found the tutorial
    ''' finished, TutEnd runs here after ShowWithCmdGen returns rather than inside the Activated
    ''' handler.
    ''' </summary>
    Friend Sub CallShow()

        mblnShowTutEnd = False
        gfrmFrame.ShowWithCmdGen(Me, genuForm.TutUnit)
        If mblnShowTutEnd Then
            TutEnd()
        End If

    End Sub

    Friend Sub UIChanged(ByVal veintMode As clsUserInterface.menuResolveMode)
        Ty(Me, ToolTip1, genuForm.TutUnit, veintMode)
    End Sub

    Friend Sub ColorsChanged(ByVal veintMode As clsColors.menuResolveMode)

        'from tag:
        gColors.NewColors(Me, genuForm.TutUnit, veintMode)
        cmdTutor.BackColor = gColors(clsColors.menuType.SystemHighlight)
        cmdTutor.ForeColor = gColors(clsColors.menuType.SystemHighlightText)

        cmdChapDir.BackColor = gColors(clsColors.menuType.SystemControl)
        cmdChapDir.ForeColor = gColors(clsColors.menuType.SystemControlText)

        cmdCrit.BackColor = gColors(clsColors.menuType.SystemControl)
        cmdCrit.ForeColor = gColors(clsColors.menuType.SystemControlText)

        picChapDir.BackColor = gColors(clsColors.menuType.ChapDir)

        'create / refresh:
        If veintMode = clsColors.menuResolveMode.RefreshFromTag And Me.Visible Then
            ' Zeroing the cached box count forces RefreshGraph to recompute mGraphData, which
            ' picks up the new picBox.BackColor. For example, a system with 5 boxes compares 5
            ' against 0 and recalculates.
            mGraphData.mintNBox = 0
            RefreshGraph()
            Me.Refresh()
        End If

    End Sub

	Friend Sub frmTutUnit_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus; only the first one performs the
        ' setup.
        If mblnActivated Then Exit Sub
		mblnActivated = True

		cmdCheat.Visible = False
        mintSkipWarning = 0

        ActivateForm()

	End Sub

    ''' <summary>
    ''' Loads the tutorial, shows its state, optionally computes the next unit, shows remarks and
    ''' saves. Reused by cmdChangeTut_Click and cmdTutUnitOpt_Click to rebuild the view after a
    ''' dialog closes.
    ''' </summary>
    Friend Sub ActivateForm()

        Dim lngResult As Integer

        gNotify.TutProgress_mblnPicBoxActive = False 'because of the progress dialog
        mblnPicChapDirActive = False

        MousePointerHourglass()

        'anpassen:
        mintChanging += 1
        ' Focus is moved off the text boxes while mintChanging is raised, so their Validating
        ' handlers exit instead of calling NextUnit.
        SecureSetFocus(picChapDir)

        ' Any cheat request from a previous unit is cleared here; only cmdCheat_Click sets it
        ' again.
        gNotify.Training_mblnCheat = False

        ' A requested new unit resets the labels here; the unit itself is computed further down,
        ' after ShowState.
        If gNotify.TutUnit_mblnNextUnit Then
            lblNextUnit.Text = Ty("Tutoriums-Lektion§03817§")
            lblDone.Text = ""
        End If

        Me.Refresh()

        ' The criteria button is offered only at expert user level.
        cmdCrit.Visible = (gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Expert)

        lngResult = gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
        If lngResult < 0 Then
            MsgBox(Ty("Fehler beim Laden des Tutoriums!§03818§"))
            ' A load failure clears bit 2 of the filter mode (the same as TutEnd), for example 6
            ' becomes 4 and 1 stays 1. It also undoes the counter raise before leaving.
            gVFUserOpt.mshoFilterMode = gVFUserOpt.mshoFilterMode And Not 2
            mintChanging -= 1 'Aktivieren kann wieder ausgeführt werden
            MousePointerDefault()
            Exit Sub
        End If

        gfrmFrame.TutPicShow(gTutorial)

        ' Fills the size text boxes with suggested values before NextUnit reads them through
        ' ToInt.
        ShowState(True)

        If gNotify.TutUnit_mblnNextUnit Then
            gNotify.TutUnit_mblnNextUnit = False
            ' True skips the reload because the tutorial was just loaded; the second True defers
            ' TutEnd to CallShow.
            NextUnit(True, True)
            ' The tutorial has ended: the remark and the save below are skipped, and CallShow will
            ' run TutEnd.
            If mblnShowTutEnd Then
                MousePointerDefault()
                mintChanging -= 1
                Exit Sub
            End If
        End If


        ' A remark is shown only if remarks are enabled and the session recorded for the last
        ' remark is earlier than the current login session.
        If gWinOpt.mblnTuUnShowRemarks And gVFUserOpt.mintSessionOfLastTutRemark < gUser.mintSessionAtLogin Then
            gfrmFrame.TutShowRemark()
        End If

        lngResult = gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)

        MousePointerDefault()

        mintChanging -= 1 'Aktivieren kann wieder ausgeführt werden

    End Sub
    ''' <summary>
    ''' CloseForm saves the tutorial and hides the form before CloseVF closes the vocabulary file;
    ''' the frame then moves to menu step 2.
    ''' </summary>
    Friend Sub cmdBack_Click()
        ValidateControls(Me)
        CloseForm()
        gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, True, gTutorial) 'Löschen von temp.mdb beim Verlassen der Vokabelliste
        gfrmFrame.SetMenuStep(False, 2)
    End Sub

    ''' <summary>
    ''' Collects every vocabulary ID whose tutorial box is not 254 or 255. It passes them with the
    ''' current model to frmTutStart, then rebuilds the view through ActivateForm.
    ''' </summary>
    Private Sub cmdChangeTut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangeTut.Click

        Dim lngResult As Integer
        Dim objVokIDs As clsSelection
        Dim lngVokID As Integer

        If mintChanging > 0 Then Exit Sub

        lngResult = gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)

        objVokIDs = New clsSelection

        ' Sets gVF.mintVocIDMax, the upper bound of the ID loop below.
        gVF.CalcVocIDMax(gResults)
        For lngVokID = 1 To gVF.mintVocIDMax
            Select Case gResults.bytTutBox(lngVokID)
                Case 254, 255
                Case Else
                    objVokIDs.Add(lngVokID)
            End Select
        Next lngVokID

        ' Both counts receive the size of the collected selection before the start dialog opens.
        gVFUserOpt.mintFiltered = objVokIDs.Count
        gStatus.mintSelected = objVokIDs.Count

        MousePointerHourglass()
        frmTutStart.CallShow(False, objVokIDs, gTutorial.Model)

        ActivateForm()


    End Sub
    ''' <summary>
    ''' Leaves for the chapter filter with filter mode 0 and filter tab 0; CloseForm saves first.
    ''' </summary>
    Friend Sub cmdChapDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChapDir.Click
        If mintChanging > 0 Then Exit Sub
        ValidateControls(Me)
        CloseForm()
        gVFUserOpt.mshoFilterMode = 0
        gWinOpt.mshoFiltFilterTab = 0
        gfrmFrame.SetMenuStep(False, 3)
    End Sub
    ''' <summary>
    ''' Only raises the flag; ActivateForm clears it again on the next activation.
    ''' </summary>
    Private Sub cmdCheat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheat.Click
        gNotify.Training_mblnCheat = True
    End Sub
    Friend Sub cmdCrit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCrit.Click
        If mintChanging > 0 Then Exit Sub
        ValidateControls(Me)
        CloseForm()
        ' Same as cmdChapDir_Click except that filter mode and filter tab are 1.
        gVFUserOpt.mshoFilterMode = 1
        'wird von ExecStart_CMAB_Filt abgetestet!
        gWinOpt.mshoFiltFilterTab = 1
        gfrmFrame.SetMenuStep(False, 3)
    End Sub
    Private Sub cmdGiveUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGiveUp.Click
		Dim strMsg As String

        If mintChanging > 0 Then Exit Sub

        strMsg = Ty("Warnung: Mit dieser Funktion wird das Tutorium endgültig abgeschlossen und ausgewertet.§03819§") & " "
        strMsg = strMsg & Ty("Es kann später nicht mehr fortgesetzt werden!§03820§") & vbCrLf & vbCrLf
        strMsg = strMsg & Ty("Möchten Sie das Tutorium wirklich aufgeben?§03821§")
        ' DefaultButton2 makes No the default, and any answer other than Yes keeps the tutorial
        ' running.
        If MsgBox(strMsg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, Ty("Tutorium aufgeben§03822§")) <> MsgBoxResult.Yes Then Exit Sub

        ' The tutorial is reloaded before TutEnd removes it.
        gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)

        TutEnd()

    End Sub

    ''' <summary>
    ''' Treats the pending unit as done. It selects its vocabulary through SetFilter, passes every
    ''' ID whose gResults value is then 1 to WriteToAsk, saves, and computes the following unit.
    ''' </summary>
    Private Sub cmdSkip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSkip.Click
        Dim strMsg As String
        Dim lngResult As Integer
        Dim lngVokID As Integer
        Dim objEval As clsAbfEvals

        If mintChanging > 0 Then Exit Sub

        'Warnung bei mehrfachem Skip:
        If mintSkipWarning < 2 Then
            strMsg = Ty("Wenn Sie eine Lektion überspringen, geht der Tutor davon aus, dass Sie alle Vokabeln dieser Lektion gut beherrschen, und rückt diese Vokabeln im Tutorsystem jeweils ein Feld weiter.§03823§") & vbCrLf & vbCrLf
            strMsg = strMsg & Ty("Sind Sie sicher, dass Sie die anstehende Tutoriums-Lektion überspringen möchten?§03824§")
            ' With YesNoCancel, both No and Cancel abort, and the counter below is not raised.
            If MsgBox(strMsg, MsgBoxStyle.YesNoCancel, Ty("Lektion überspringen§03825§")) <> MsgBoxResult.Yes Then Exit Sub
        End If
        mintSkipWarning += 1

        MousePointerHourglass()

        gVF.CalcVocIDMax(gResults)
        gTutorial.SetFilter(gResults)

        objEval = New clsAbfEvals
        For lngVokID = 1 To gVF.mintVocIDMax
            If gResults(lngVokID) = 1 Then
                objEval.Add(lngVokID)
            End If
        Next lngVokID
        gTutorial.WriteToAsk(gVF, gResults, objEval, False, 1, False)

        lngResult = gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)

        gTutor.CheckCalendar(gUser.mstrPathTrain, gUser.mstrName)

        ' Active unit modes 2 and 4 are reset to 0, as in MakeSelection.
        Select Case gUnitOpt.mshoActive
            Case 2, 4
                gUnitOpt.mshoActive = 0
        End Select

        ' False keeps the graph visible, since NextUnit redraws it immediately.
        ShowState(False)

        ' True skips the reload because gTutorial was just written and saved; False lets NextUnit
        ' call TutEnd directly if nothing is left.
        NextUnit(True, False)

    End Sub

    ''' <summary>
    ''' Prepares training of the current unit and returns True only if the unit selects at least one
    ''' vocabulary.
    ''' </summary>
    Friend Function MakeSelection() As Boolean

        ValidateControls(Me)
        ' Focus leaves the text boxes so a pending edit is validated before the size is read.
        SecureSetFocus(cmdTutor)
        MousePointerHourglass()

        ' Only the non-Leitner models store the typed unit size in the tutorial before it is
        ' saved.
        If gTutorial.Model <> clsTutorial.menuModel.Leitner Then
            gTutorial.UsersUnitSize = mTxtSel.ToInt
        End If

        gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)

        gStatus.mintSelected = gTutorial.UnitSelCount
        gStatus.mstrTopic = mChapDirs.SelectionCaption
        gStatus.Show()

        Select Case gUnitOpt.mshoActive
            Case 2, 4
                gUnitOpt.mshoActive = 0
        End Select

        ' Signals that a new tutorial unit starts rather than an interrupted one being continued.
        gUnitOpt.mblnThisIsTutUnit = True
        gNotify.Train_mblnStartUnit = True
        gNotify.Train_mblnContinueUnit = False

        ' A Leitner unit with no selection warns and focuses txtNewVocs; for other models an empty
        ' unit just returns False.
        If gTutorial.UnitSelCount = 0 AndAlso gTutorial.Model = clsTutorial.menuModel.Leitner Then
            MsgBox(Ty("Bitte stellen Sie ein, wie viele Vokabeln Sie neu aufnehmen oder wiederholen möchten!§03826§"))
            SecureSetFocus(txtNewVocs)
        End If

        Return gTutorial.UnitSelCount > 0


    End Function


    ''' <summary>
    ''' Fills the caller's selection from the filter state that NextUnit set through
    ''' gTutorial.SetFilter, after committing any pending text box edit.
    ''' </summary>
    Friend Sub PreOutputFrame(ByVal vSelection As clsSelection)

        ValidateControls(Me)

        'get selected IDs in list befor starting test:
        vSelection.GetFromFilter(gVF, gResults, True, False)

	End Sub

	Private Sub f3dCalendarUsed_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles f3dCalendarUsed.MouseMove
        gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
    End Sub

    Friend Sub frmTutUnit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        gfrmFrame.GenKeyPress(eventArgs, False)
    End Sub
    Friend Sub frmTutUnit_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    End Sub
    Friend Sub frmTutUnit_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
    End Sub

    Private Sub frmTutUnit_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
    End Sub
	''' <summary>
	''' A user close is turned into the Back action and then cancelled, so the form is only hidden
	''' and can be shown again.
	''' </summary>
	Private Sub frmTutUnit_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If UserIsClosing(Me, eventArgs) Then
			cmdBack_Click()
            eventArgs.Cancel = True
		End If
    End Sub

    ''' <summary>
    ''' Computes and displays the next unit. It reloads unless vblnTutorialJustLoaded is True,
    ''' advances the tutorial position, selects the unit, applies the filter, rebuilds the chapter
    ''' tree and graph, and updates the status counts.
    ''' </summary>
    Private Sub NextUnit(ByVal vblnTutorialJustLoaded As Boolean, ByVal vblnFromActivated As Boolean)
        ' Static guard against re-entry, for example from a Validating event raised while NextUnit
        ' is running; it is cleared on both exit paths.
        Static mblnBusy As Boolean
        Dim lngResult As Integer
        Dim blnResult As Boolean
        Dim lngStartDay As Integer

		If mblnBusy Then Exit Sub
		mblnBusy = True

        If Not vblnTutorialJustLoaded Then
            lngResult = gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
        End If

        'nur wenn neues Tutorium (Tutor gestartet, Kalender immer erst ab Kalendertag aufrollen) 
        blnResult = gTutorial.AdvanceTutPos(gVF, gResults)
        ' The tutorial is saved here only when AdvanceTutPos reports a change.
        If blnResult Then
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
		End If

		' Leitner units are sized by the new and repeat counts; the other models are sized by the
		' single unit size.
		If gTutorial.Model = clsTutorial.menuModel.Leitner Then
			blnResult = gTutorial.NextUnit(mTxtNewVocs.ToInt, mTxtRepeatVocs.ToInt, gVF, gResults, lngStartDay, gWinOpt, gLearnSystems, lblNextUnit)
		Else
            blnResult = gTutorial.NextUnit(mTxtSel.ToInt, gVF, gResults, lngStartDay, gWinOpt, gLearnSystems, lblNextUnit)
		End If

		cmdChangeTut.Visible = True

		If Not blnResult Then
			'End of Tutorium is treated in "NextUnit"
			If vblnFromActivated Then
				mblnShowTutEnd = True
			Else
				TutEnd()
			End If
			mblnBusy = False
			Exit Sub
		End If

        gVF.CalcVocIDMax(gResults)
        gTutorial.SetFilter(gResults) 'filtermode 4; filtering is done automatically

        'Chapdirs:
        mintChanging += 1
        mChapDirs.Create(0, 100, 0, 9999, 0, 999, _
                True, gWinOpt.mblnFiltShowId, gVF, gResults, gVFUserOpt, _
                 gWinOpt.mblnTuUnGroupByTutBox, _
                 gWinOpt.mblnTuUnGroupByChapters, _
                 False)

        ' Values 0 to 2 are passed as the opening depth, 3 opens everything, 4 calls OpenChaps
        ' with True, and any other value leaves the tree as Create built it.
        Select Case gWinOpt.mintTuUnChapDirOpen
            Case 0, 1, 2
                mChapDirs.OpenChaps(False, gWinOpt.mintTuUnChapDirOpen)
            Case 3
                mChapDirs.OpenChaps(False, Integer.MaxValue)
            Case 4
                mChapDirs.OpenChaps(True, Integer.MaxValue) 'min
            Case Else
        End Select

        mChapDirs.CalcDirPos(False, True, gDirStyles)
        vsbChapDir.Value = vsbChapDir.Minimum 'generates event in which the picturebox is refreshed
        mintChanging -= 1
        If gWinOpt.mblnTuUnShowChapDir Then
            mChapDirs.RefreshVsb(False, True, mblnChanging, gDirStyles, -1, -1)
        End If
        ' These flags let the paint, mouse and layout handlers act on the new tree.
        mChapDirs.blnVisible = True
        mChapDirs.blnMade = True
        picChapDir.Invalidate()
        mblnPicChapDirActive = True

        gVFUserOpt.mintFiltered = gTutorial.UnitSelCount 'aktuelle Anzahl Vokabeln festhalten
        gStatus.mintSelected = gTutorial.UnitSelCount
        gStatus.Show()
        RefreshGraph()
        MousePointerDefault()
        mblnBusy = False

	End Sub

    ''' <summary>
    ''' Returns True when layout must be skipped; otherwise it falls off the end and returns the
    ''' default False.
    ''' </summary>
    Private Function ExitLayout() As Boolean

        'Called in ActivateForm before LoadInitialize:
        If Not mblnInitializeDone Then Return True
        'no grafic manipulation if minimized:
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Return True

    End Function
    Private Sub frmTutUnit_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

        If ExitLayout() Then Exit Sub

        If Not LayoutAffectsControl(eventArgs, Me) Then Exit Sub

        'must be here, for frmFrame is invisible:
        ' (only the active child: Mono sets the children behind an activated one to normal, and
        ' maximizing one of them would bring it to the front)
        If WindowState = System.Windows.Forms.FormWindowState.Normal AndAlso (MdiParent Is Nothing OrElse MdiParent.ActiveMdiChild Is Me) Then
            ' Maximizing replaces the normal size, so the rest of this layout pass is skipped.
            WindowState = System.Windows.Forms.FormWindowState.Maximized
            Exit Sub
        End If

		' Stretches the panel to the bottom of the client area, leaving Pix(1).
		f3dTutUnit.Height = ClientRectangle.Height - f3dTutUnit.Top - Pix(1)
		mintChanging += 1
		ShowControls()
        lblNextUnit.BringToFront()
		mintChanging -= 1

    End Sub

	''' <summary>
	''' Redraws the chapter tree on resize only once NextUnit has built it and the tree is shown.
	''' </summary>
	Private Sub picChapDir_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles picChapDir.Layout

        If ExitLayout() Then Exit Sub

        If Not LayoutAffectsControl(eventArgs, picChapDir) Then Exit Sub

        mintChanging += 1

        If mblnPicChapDirActive AndAlso Not (mChapDirs Is Nothing) AndAlso gWinOpt.mblnTuUnShowChapDir Then
            mChapDirs.RefreshVsb(False, True, mblnChanging, gDirStyles, -1, -1)
            picChapDir.Invalidate()
        End If

        mintChanging -= 1

	End Sub

	Private Sub lblCalendar_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblCalendar.MouseMove
		gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
	End Sub

	Private Sub lblDoMove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub

	Private Sub picChapDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picChapDir.Click

    End Sub

    ''' <summary>
    ''' Mouse input reaches the tree only after it is built; picChapDir_MouseMove applies the same
    ''' check.
    ''' </summary>
    Private Sub picChapDir_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChapDir.MouseDown
        If mChapDirs.blnMade Then
            mChapDirs.pic_MouseDown(eventSender, eventArgs, gDirStyles, mblnChanging, False)
        End If
    End Sub

	Private Sub picChapDir_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChapDir.MouseMove
		gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
		If mChapDirs.blnMade Then
            mChapDirs.pic_MouseMove(eventSender, eventArgs, gDirStyles, False, gWinOpt.mblnFiltStatsLeft, mblnChanging, ToolTip1)
		End If
	End Sub

	Private Sub picBox_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picBox.MouseMove
		gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
	End Sub

	''' <summary>
	''' Hovering picStatus shows status details through StatusMove; the other MouseMove handlers
	''' call StatusReset to restore the labels.
	''' </summary>
	Private Sub picStatus_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStatus.MouseMove
		gTutorial.StatusMove(lblDoNextCapt, lblDoNext, eventArgs)
	End Sub

	''' <summary>
	''' Refreshes the progress labels and fills the size boxes with the tutorial's suggestion, then
	''' lays out the controls; vblnClearBox hides the graph until RefreshGraph shows it.
	''' </summary>
	Private Sub ShowState(ByVal vblnClearBox As Boolean)

        Dim intNewVocs As Integer
        Dim intRepeatVocs As Integer
		Dim intNVocsForNextTime As Integer
		Dim intTodayBoxStandardVoc As Integer
		Dim intBoxStandardVoc As Integer

        If gTutorial.Model = clsTutorial.menuModel.Leitner Then

            gTutorial.ShowState(gVF, gResults, lblDone, lblCalendar, intNewVocs, intRepeatVocs)
            mTxtNewVocs.FromInt(intNewVocs, True)
            mTxtRepeatVocs.FromInt(intRepeatVocs, True)

        Else

            gTutorial.ShowState(gVF, gResults, gWinOpt, lblDone, lblDoToday, lblDoNext, lblDoNextCapt, lblCalendar, intTodayBoxStandardVoc, intBoxStandardVoc, intNVocsForNextTime)
            ' Option 0 suggests today's standard box count, 1 the box standard, and 2 the number
            ' for next time; other values leave txtSel unchanged.
            Select Case gWinOpt.mintTuUnSuggestTutUnitSize
                Case 0
                    mTxtSel.FromInt(intTodayBoxStandardVoc, True)
                Case 1
                    mTxtSel.FromInt(intBoxStandardVoc, True)
                Case 2
                    mTxtSel.FromInt(intNVocsForNextTime, True)
                Case Else
            End Select

        End If

        If gTutorial.Model = clsTutorial.menuModel.EndDate Then
            gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
        End If

        If vblnClearBox Then
            mGraphState.mblnVisible = False
            picBox.Refresh()
        End If

        ShowControls()

    End Sub

    ''' <summary>
    ''' Arranges the controls for the tutorial model. lngTop becomes the lower edge of the chapter
    ''' tree area: above picStatus when the status is shown, otherwise above lblCalendar.
    ''' </summary>
    Private Sub ShowControls()

		Dim lngTop As Integer

        'f3dTutUnit with picTutor
        Select Case gTutorial.Model
            Case clsTutorial.menuModel.EndDate

				f3dCalendarUsed.Visible = True
				f3dCalendarUsed.Refresh()

                pnlUnitSize.Visible = True
                pnlLeitner.Visible = False

				' BoundsSpecified.Size changes only width and height; the label keeps its
				' position.
				lblCalendar.SetBounds(0, 0, 408, 56, BoundsSpecified.Size)

				If gWinOpt.mblnTuUnShowStatus Then
					picStatus.Visible = True
					picStatus.Invalidate()
					lngTop = picStatus.Top - Pix(4)
				Else
					picStatus.Visible = False
					lngTop = lblCalendar.Top - Pix(8)
				End If

                lblProgress.Top = f3dCalendarUsed.Top - Pix(24)
                lblDone.Top = lblProgress.Top

            Case clsTutorial.menuModel.VocsPerDay
                f3dCalendarUsed.Visible = False

                pnlUnitSize.Visible = True
                pnlLeitner.Visible = False

                lblCalendar.SetBounds(0, 0, 408, 56, BoundsSpecified.Size)
                picStatus.Visible = False
                lngTop = lblCalendar.Top - Pix(8)

                lblProgress.Top = pnlUnitSize.Top + lblSel.Top
                lblDone.Top = lblProgress.Top

            Case clsTutorial.menuModel.Leitner
                f3dCalendarUsed.Visible = False
                pnlUnitSize.Visible = False
                pnlLeitner.Visible = True

                lblCalendar.SetBounds(0, 0, 608, 32, BoundsSpecified.Size)
                picStatus.Visible = False
                lngTop = lblCalendar.Top - Pix(8)

                lblProgress.Top = pnlLeitner.Top + lblRepeatVocs.Top
                lblDone.Top = lblProgress.Top
            Case Else
                ' A model other than the three handled ones is reported and leaves lngTop at 0.
                UnexpectedCase("")
        End Select

        'picBox:
        If gWinOpt.mblnTuUnShowTutSys Then

            If gWinOpt.mblnTuUnShowChapDir Then
                ' Only Y and height are set, so picBox keeps its X and width. For example, with
                ' picBox.Bottom 352, Pix(16) 16 and lngTop 600, picChapDir spans 368 to 600, a
                ' height of 232.
                picBox.SetBounds(0, 64, 0, 288, BoundsSpecified.Y Or BoundsSpecified.Height)
                picChapDir.Top = picBox.Bottom + Pix(16)
                picChapDir.Height = lngTop - picChapDir.Top
                vsbChapDir.Top = picChapDir.Top
                vsbChapDir.Height = picChapDir.Height
            Else
                ' Without the chapter tree, the graph is placed so that it ends Pix(8) above
                ' lngTop.
                picBox.SetBounds(0, lngTop - Pix(8) - Pix(288), 0, 288, BoundsSpecified.Y Or BoundsSpecified.Height)
            End If
            lngTop = picChapDir.Top - Pix(16)
            picBox.Visible = True
            Dim lngX As Integer = picBox.Right + Pix(8)
        Else
            ' Without the graph, the chapter tree starts at 64 and fills down to lngTop.
            picBox.Visible = False
            picChapDir.Top = 64
            picChapDir.Height = lngTop - picChapDir.Top
            vsbChapDir.Top = picChapDir.Top
            vsbChapDir.Height = picChapDir.Height

        End If

		If gWinOpt.mblnTuUnShowChapDir Then
            picChapDir.Visible = True
		Else
            picChapDir.Visible = False
			' The scroll bar is hidden together with the tree; when the tree is shown, its
			' visibility is not changed here.
			vsbChapDir.Visible = False
		End If

        ' Cleared again by ActivateForm and HideForm.
        gNotify.TutProgress_mblnPicBoxActive = True

	End Sub

	Private Sub tabTutUnit_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
	End Sub

	''' <summary>
	''' Hides the form and resets the state that ActivateForm and NextUnit rebuild, so layout
	''' handlers stay idle while the form is hidden.
	''' </summary>
	Private Sub HideForm()
		FormHide(Me, genuForm.TutUnit, mblnActivated)
		lblNextUnit.Text = Ty("Tutoriums-Lektion§03827§")
		mGraphState.mblnVisible = False

        'von frmSelect kopiert:
        gNotify.TutProgress_mblnPicBoxActive = False
        mblnPicChapDirActive = False

    End Sub

    ''' <summary>
    ''' Errors while loading or saving are reported (by gAct, or here). HideForm runs in every case.
    ''' </summary>
    Friend Sub CloseForm()
		Dim lngResult As Integer

		' The next-unit request is cleared only if loading and saving do not throw.
		Try

			lngResult = gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
			lngResult = gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
			gNotify.TutUnit_mblnNextUnit = False

		Catch objException As Exception
			ErrorMsg(genuErrorLevel.Medium, objException)
		Finally
			HideForm()
		End Try
	End Sub

	Private Sub picChapDir_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picChapDir.Paint
		If mChapDirs.blnMade Then
			mChapDirs.Show(eventArgs.Graphics, gDirStyles, False, True, False, mblnChanging, Nothing, gWinOpt, gVF, gResults)
		End If
	End Sub

	Private Sub picStatus_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picStatus.Paint
		gTutorial.StatusPaint(eventArgs.Graphics, picStatus)
	End Sub

	Private Sub cmdShowProgress_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowProgress.Click
		MousePointerHourglass()
		gfrmFrame.ShowWithCmdGen(frmTutProgress, genuForm.TutProgress)
	End Sub

    ''' <summary>
    ''' Ends the tutorial for good. It hides the unit controls, shows frmTutEnd before
    ''' KillVT3Tutorial removes the tutorial, saves without a tutorial, hides the form and returns
    ''' to menu 3.
    ''' </summary>
    Private Sub TutEnd()

        Dim lngResult As Integer

		MousePointerDefault()

        picBox.Visible = False
        picChapDir.Visible = False
        vsbChapDir.Visible = False
        pnlUnitSize.Visible = False
        pnlLeitner.Visible = False
        lblCalendar.Text = ""
        Me.Refresh()

		gfrmFrame.ShowWithCmdGen(frmTutEnd, genuForm.TutEnd)

        gVFUserOpt.mblnTutActive = False
        gAct.KillVT3Tutorial(gVF, gUser, gTutorial)
		' Clears bit 2 of the filter mode, for example 6 becomes 4 and 2 becomes 0.
		gVFUserOpt.mshoFilterMode = gVFUserOpt.mshoFilterMode And Not 2
        lngResult = gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
        gfrmFrame.RefreshFileDir() 'to delete Trainer files etc. in the file directors

        HideForm()
        gfrmFrame.ShowMenu(3, 3)

    End Sub

	Private Sub txtSel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSel.KeyDown
		If mintChanging > 0 Then Exit Sub
		' Enter recomputes the unit at once; other keys go to the numeric box for stepping.
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
			NextUnit(False, False)
		Else
            mTxtSel.KeyDownChange(eventSender, eventArgs)
        End If
	End Sub
	''' <summary>
	''' Every time the box loses focus, the value is validated and the unit is recomputed, unless
	''' mintChanging blocks it.
	''' </summary>
	Private Sub txtSel_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSel.Validating
		If mintChanging > 0 Then Exit Sub
		mTxtSel.Validating(eventSender, eventArgs)
		NextUnit(False, False)
    End Sub
    ''' <summary>
    ''' Same handling as txtSel, for the Leitner new-vocabulary count.
    ''' </summary>
    Private Sub txtNewVocs_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNewVocs.KeyDown
		If mintChanging > 0 Then Exit Sub
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
			NextUnit(False, False)
		Else
            mTxtNewVocs.KeyDownChange(eventSender, eventArgs)
        End If
	End Sub
	Private Sub txtNewVocs_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNewVocs.Validating
		If mintChanging > 0 Then Exit Sub
		mTxtNewVocs.Validating(eventSender, eventArgs)
		NextUnit(False, False)
    End Sub

    ''' <summary>
    ''' Same handling as txtSel, for the Leitner repeat count.
    ''' </summary>
    Private Sub txtRepeatVocs_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRepeatVocs.KeyDown
        If mintChanging > 0 Then Exit Sub
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            NextUnit(False, False)
        Else
            mTxtRepeatVocs.KeyDownChange(eventSender, eventArgs)
        End If
    End Sub
    Private Sub txtRepeatVocs_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRepeatVocs.Validating
        If mintChanging > 0 Then Exit Sub
        mTxtRepeatVocs.Validating(eventSender, eventArgs)
        NextUnit(False, False)
    End Sub
	Private Sub f3dTutUnit_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles f3dTutUnit.MouseMove
		gTutorial.StatusReset(lblDoNextCapt, lblDoNext)
	End Sub
	''' <summary>
	''' After the options dialog, the user is saved and a new unit is requested, which ActivateForm
	''' then computes.
	''' </summary>
	Private Sub cmdTutUnitOpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTutUnitOpt.Click
		gfrmFrame.ShowWithCmdGen(frmTutUnitOpt, genuForm.TutUnitOpt)
        SaveUser(gUser)
		MousePointerHourglass()
        gNotify.TutUnit_mblnNextUnit = True
        ActivateForm()
	End Sub

	''' <summary>
	''' Redraws the tree on scrolling only after initialization, outside programmatic changes, and
	''' while the tree is not already drawing.
	''' </summary>
	Private Sub vsbChapDir_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vsbChapDir.ValueChanged
		If Not mblnInitializeDone Then Exit Sub
		If mintChanging > 0 Then Exit Sub
		If Not mChapDirs.blnShowChapDirRunning Then
			picChapDir.Invalidate()
		End If
	End Sub

    ''' <summary>
    ''' Recomputes the graph layout only when the box count or picBox client size changed, then
    ''' copies the current counts, clears any highlight and jumping, and invalidates picBox.
    ''' </summary>
    Private Sub RefreshGraph()
		Dim blnZoomOut As Boolean

        mGraphState.mblnVisible = False 'sonst flackert das Bild

        blnZoomOut = False

        'ZoomOut:
        blnZoomOut = blnZoomOut Or (gTutorial.TutSys.mintNBox <> mGraphData.mintNBox)
        blnZoomOut = blnZoomOut Or (picBox.ClientRectangle.Width <> mGraphData.mintClientRectWidth_px)
        If (picBox.ClientRectangle.Height <> mGraphData.mintClientRectHeight_px) Then blnZoomOut = True
        If blnZoomOut Then
            mGraphData.Calc(gGraphStyleTut, gTutorial.TutSys.mintNBox, True, True, _
                         picBox.ClientRectangle.Width, picBox.ClientRectangle.Height, _
                         picBox.BackColor, 4)
        End If

        mGraphState.CopyVocCount(gTutorial.GraphState, gTutorial.TutSys)
        With mGraphState
            .mintHighlightBox = -1
            .mblnJumping = False
            .mblnVisible = True
        End With

        picBox.Invalidate()
        ' ~1 in the tooltip text is replaced by the name of the tutor system.
        ToolTip1.SetToolTip(picBox, Tx(Ty("Tutorsystem: ~1. Die für die Tutoriumslektion ausgewählten Vokabeln sind farblich hervorgehoben.§03828§"), gTutorial.TutSys.mstrName))

    End Sub

	''' <summary>
	''' Redraws the graph on resize only after NextUnit has built the chapter tree.
	''' </summary>
	Private Sub picBox_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles picBox.Layout

        If ExitLayout() Then Exit Sub

        If Not LayoutAffectsControl(eventArgs, picBox) Then Exit Sub

		If mblnPicChapDirActive AndAlso Not mChapDirs Is Nothing Then RefreshGraph()

    End Sub

	''' <summary>
	''' Paints whatever mGraphState holds; when mblnVisible is False the graph stays hidden.
	''' </summary>
	Private Sub picBox_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picBox.Paint
        mGraphState.Paint(eventArgs.Graphics, mGraphData, gGraphStyleTut, gTutorial.TutSys, True, False)
    End Sub

End Class
