''' <summary>
''' The main window, an MDI parent. It leads the user in steps: 2 choose and open a vocabulary file
''' (the file list on the left), 3 choose entries (frmFilter or, with a running tutorial,
''' frmTutUnit, as MDI children) and start a task with the buttons of the command bar (training
''' types, games, output, editor). Working forms are shown with ShowWithCmdGen; an action that must
''' wait until a training form has ended (load another file, start another task, correct an entry)
''' goes through gNotify.Frame_mAction and ShowMenu(clsFrameAction.menuType.ContEnsure).
''' </summary>
Partial Friend Class frmFrame

    ''' <summary>
    ''' The vocabulary files for the file list (the sample folder beside the program and the
    ''' user's recent files).
    ''' </summary>
    Friend mFileDir As New clsFileDir

    Private mintStep As Integer
    Private mfrmCmdGen As Form
    Private mfrmFilter As frmFilter
    Private mintBookVocID As Integer
    Private mintCorrectVocID As Integer
    Private mblnShuttingDown As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.Frame, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
        MakeTaskButtons()
        mintStep = 2
        ' A new frame action reads CloseVF until it is cleared.
        If Not gNotify Is Nothing Then gNotify.Frame_mAction.Clear()
    End Sub

#Region "Steps"

    ''' <summary>
    ''' The tasks offered in the command bar and the lesson menu.
    ''' </summary>
    Private Shared ReadOnly meintTasks() As clsTaskFrame.menuType = { _
        clsTaskFrame.menuType.View, clsTaskFrame.menuType.Train, clsTaskFrame.menuType.MChoice, _
        clsTaskFrame.menuType.Super, clsTaskFrame.menuType.Dictation, clsTaskFrame.menuType.Connect, _
        clsTaskFrame.menuType.Memo, clsTaskFrame.menuType.Cross, clsTaskFrame.menuType.Search, _
        clsTaskFrame.menuType.TextExport, clsTaskFrame.menuType.TextImport, clsTaskFrame.menuType.ExportDB, _
        clsTaskFrame.menuType.PrintCard}
    ' Checked, a unit of the tasks is started as an exam
    Private mmuExam As ToolStripMenuItem

    Private Sub MakeTaskButtons()
        Dim cmd As Button
        Dim mmu As ToolStripMenuItem
        Dim intI As Integer = 0

        For Each eintTask As clsTaskFrame.menuType In meintTasks
            cmd = New Button
            cmd.Name = "cmdTask_" & eintTask.ToString()
            cmd.Text = clsTaskFrame.Caption(eintTask)
            cmd.Tag = eintTask
            cmd.Size = New Size(96, 24)
            AddHandler cmd.Click, AddressOf cmdTask_Click
            flpTasks.Controls.Add(cmd)

            mmu = New ToolStripMenuItem(clsTaskFrame.Caption(eintTask))
            mmu.Name = "mmuTask_" & eintTask.ToString()
            mmu.Tag = eintTask
            AddHandler mmu.Click, AddressOf cmdTask_Click
            mmuUnit.DropDownItems.Insert(intI, mmu)
            intI += 1
        Next eintTask
        mmuExam = New ToolStripMenuItem(Ty("Als &Prüfung§§")) With {.Name = "mmuExam", .CheckOnClick = True}
        mmuUnit.DropDownItems.Insert(intI, mmuExam)
    End Sub

    ''' <summary>
    ''' The step shown: 2 (or less) the file step, 3 the selection step with the task buttons.
    ''' With vblnRefreshFileDir the file list is read again.
    ''' </summary>
    Friend Sub SetMenuStep(ByVal vblnRefreshFileDir As Boolean, ByVal vintStep As Integer)
        Dim blnFileOpen As Boolean = VFIsOpen()

        If vintStep >= 3 And Not blnFileOpen Then vintStep = 2
        mintStep = vintStep
        If vblnRefreshFileDir Or vintStep <= 2 Then RefreshFileDir()

        pnlFile.Visible = (vintStep <= 2)
        flpTasks.Visible = (vintStep >= 3)
        mmuUnit.Visible = (vintStep >= 3)
        mmuClose.Enabled = blnFileOpen
        mmuEditVoc.Enabled = blnFileOpen
        mmuTutNew.Enabled = blnFileOpen AndAlso Not gVFUserOpt.mblnTutActive
        mmuTutUnit.Enabled = blnFileOpen AndAlso gVFUserOpt.mblnTutActive
        cmdBook.Visible = False
        cmdCorrect.Visible = False
        HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
        gStatus.Show()

        If vintStep <= 2 Then
            HideSelectionForms()
            mfrmCmdGen = Nothing
            SecureSetFocus(lstFile)
        ElseIf (gVFUserOpt.mshoFilterMode And 2) <> 0 AndAlso gVFUserOpt.mblnTutActive Then
            If Not mfrmFilter Is Nothing AndAlso mfrmFilter.Visible Then mfrmFilter.CloseForm()
            Dim frmTut As frmTutUnit = TutUnitShown()
            If Not frmTut Is Nothing Then
                ' Back from a unit of the tutorial: its entries move on and the next unit is
                ' planned.
                If gUnitOpt.mblnThisIsTutUnit Then
                    gUnitOpt.mblnThisIsTutUnit = False
                    gNotify.TutUnit_mblnNextUnit = True
                End If
                ShowWithCmdGen(frmTut, modForms.genuForm.TutUnit)
                frmTut.ActivateForm()
            Else
                gNotify.TutUnit_mblnNextUnit = True
                frmTutUnit.CallShow()
            End If
        Else
            If Not TutUnitShown() Is Nothing Then TutUnitShown().CloseForm()
            FilterFrame().CallShow(frmFilter.menuClient.Frame, False, False)
        End If
    End Sub

    ''' <summary>
    ''' The frame's filter, an MDI child (made on first use).
    ''' </summary>
    Friend Function FilterFrame() As frmFilter
        If mfrmFilter Is Nothing OrElse mfrmFilter.IsDisposed Then
            Dim blnOld As Boolean = gNotify.Filter_mblnMdiChild
            gNotify.Filter_mblnMdiChild = True
            mfrmFilter = New frmFilter
            gNotify.Filter_mblnMdiChild = blnOld
        End If
        Return mfrmFilter
    End Function

    ''' <summary>
    ''' The tutor's unit if it is shown (without making the form).
    ''' </summary>
    Private Function TutUnitShown() As frmTutUnit
        For Each frm As Form In Me.MdiChildren
            If TypeOf frm Is frmTutUnit AndAlso frm.Visible Then Return CType(frm, frmTutUnit)
        Next frm
        Return Nothing
    End Function

    Private Sub HideSelectionForms()
        If Not mfrmFilter Is Nothing AndAlso mfrmFilter.Visible Then mfrmFilter.CloseForm()
        If Not TutUnitShown() Is Nothing Then TutUnitShown().CloseForm()
    End Sub

    ''' <summary>
    ''' Before another file is opened: the frame's filter keeps its chapter tree between showings,
    ''' so it is closed and made anew for the next file.
    ''' </summary>
    Private Sub DropSelectionForms()
        HideSelectionForms()
        If Not mfrmFilter Is Nothing AndAlso Not mfrmFilter.IsDisposed Then FormClose(mfrmFilter)
        mfrmFilter = Nothing
    End Sub

    ''' <summary>
    ''' Step and sub-menu: step 1 or 2 (or no file open) the file step, 3 the selection with the
    ''' task buttons.
    ''' </summary>
    Friend Sub ShowMenu(ByVal vintStep As Integer, ByVal vintSub As Integer)
        Me.Show()
        If vintStep <= 2 Then
            SetMenuStep(True, 2)
        Else
            SetMenuStep(False, 3)
        End If
    End Sub

    ''' <summary>
    ''' After a training form has ended: performs the action that waited for its end
    ''' (gNotify.Frame_mAction), or returns to the selection.
    ''' </summary>
    Friend Sub ShowMenu(ByVal veintAction As clsFrameAction.menuType)
        Dim objAction As clsFrameAction = gNotify.Frame_mAction
        Dim eintType As clsFrameAction.menuType = objAction.Type

        objAction.Clear()
        Select Case eintType
            Case clsFrameAction.menuType.LoadVF
                If objAction.LoadVFFile <> "" Then
                    OpenVF(objAction.LoadVFFile)
                Else
                    OpenVF(mFileDir.RecentPathFile(objAction.LoadLastInd))
                End If
            Case clsFrameAction.menuType.CloseVF
                CloseVF()
            Case clsFrameAction.menuType.PerformTask
                ShowMenu(3, 3)
                StartTask(objAction.Task)
            Case clsFrameAction.menuType.PerformTaskNewCont
                ShowMenu(3, 3)
                If objAction.TaskNewCont = clsTaskNewCont.menuType.ContUnit Then
                    ContinueUnit(objAction.ContUnitPathFile, objAction.ContUnitIsTutUnit)
                End If
            Case clsFrameAction.menuType.CorrectEntry
                mmuEditVoc_Click(mmuEditVoc, EventArgs.Empty)
            Case Else
                ShowMenu(3, 3)
        End Select
    End Sub

    Private Function VFIsOpen() As Boolean
        Try
            Return Not gVF Is Nothing AndAlso Not gAct Is Nothing AndAlso gVF.IsLoaded AndAlso gAct.PathFile <> ""
        Catch exc As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The file's part of the status line: the file and its entry count (gStatus.Show adds the
    ''' selection).
    ''' </summary>
    Friend Sub ShowStatus()
        If VFIsOpen() Then
            gVF.CalcNVoc()
            lblStatus.Text = Tx(Ty("~1: ~2 Vokabeln§§"), gAct.FileAndSuffix, CultStr(gVF.mintNVoc))
            Me.Text = "Vokabeltrainer - " & gAct.FileAndSuffix
        Else
            lblStatus.Text = Ty("Keine Vokabeldatei geöffnet§§")
            Me.Text = "Vokabeltrainer"
        End If
    End Sub

#End Region

#Region "Files"

    ''' <summary>
    ''' Reads the file list again (recent files first, then the sample files).
    ''' </summary>
    Friend Sub RefreshFileDir()
        mFileDir.Refresh()
        lstFile.Items.Clear()
        For Each strPathFile As String In mFileDir.PathFiles
            lstFile.Items.Add(IO.Path.GetFileName(strPathFile))
        Next strPathFile
        If lstFile.Items.Count > 0 Then lstFile.SelectedIndex = 0

        For intI As Integer = mmuFile.DropDownItems.Count - 1 To 0 Step -1
            If mmuFile.DropDownItems(intI).Name.StartsWith("mmuRecent_") Then mmuFile.DropDownItems.RemoveAt(intI)
        Next intI
        Dim intPos As Integer = mmuFile.DropDownItems.IndexOf(mmuSepExit)
        For intI As Integer = 0 To mFileDir.RecentCount - 1
            Dim mmu As New ToolStripMenuItem("&" & CultStr(intI + 1) & " " & IO.Path.GetFileName(mFileDir.RecentPathFile(intI)))
            mmu.Name = "mmuRecent_" & CultStr(intI)
            mmu.Tag = intI
            AddHandler mmu.Click, AddressOf mmuRecent_Click
            mmuFile.DropDownItems.Insert(intPos + intI, mmu)
        Next intI
        mmuSepRecent.Visible = mFileDir.RecentCount > 0
    End Sub

    ''' <summary>
    ''' Opens a vocabulary file (closing the open one first) and shows the selection. Returns
    ''' True when it opened.
    ''' </summary>
    Friend Function OpenVF(ByVal vstrPathFile As String) As Boolean
        Dim shoResult As Short

        If vstrPathFile = "" Then Return False
        If Not IO.File.Exists(vstrPathFile) Then
            MsgBox(Tx(Ty("Die Datei ~1 wurde nicht gefunden.§§"), vstrPathFile))
            mFileDir.RemoveRecent(vstrPathFile)
            RefreshFileDir()
            Return False
        End If

        MousePointerHourglass()
        Try
            DropSelectionForms()
            If VFIsOpen() Then gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, True, Nothing)
            shoResult = gAct.LoadVT3VF(gVF, gUser, gVFUserOpt, gResults, PathOf(vstrPathFile), IO.Path.GetFileName(vstrPathFile), True)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", Ty("Fehler beim Öffnen der Vokabeldatei§§"))
            shoResult = genuVFOpenError.Invalid
        End Try
        MousePointerDefault()

        If shoResult <> genuVFOpenError.None Then
            SetMenuStep(True, 2)
            Return False
        End If
        mFileDir.AddRecent(vstrPathFile)
        SetMenuStep(True, 3)
        Return True
    End Function

    Friend Sub CloseVF()
        DropSelectionForms()
        If VFIsOpen() Then gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, True, Nothing)
        SetMenuStep(True, 2)
    End Sub

    ''' <summary>
    ''' A running training form ends first; the action then runs in ShowMenu(ContEnsure).
    ''' </summary>
    Private Function TrainingRunning() As Form
        For Each frm As Form In Me.MdiChildren
            If frm.Visible AndAlso (TypeOf frm Is frmTraining OrElse TypeOf frm Is frmConnect OrElse TypeOf frm Is frmMemo OrElse TypeOf frm Is frmCrossword) Then Return frm
        Next frm
        Return Nothing
    End Function

    ''' <summary>
    ''' Ends a running training for a waiting action. The training forms that return with
    ''' ShowMenu(3, 3) leave the action to the frame, which performs it once the form is gone; a
    ''' cancelled end clears it.
    ''' </summary>
    Private Sub EndTrainingFor(ByVal vfrm As Form)
        vfrm.Close()
        If (vfrm.IsDisposed OrElse Not vfrm.Visible) AndAlso gNotify.Frame_mAction.Type <> clsFrameAction.menuType.None Then
            ShowMenu(clsFrameAction.menuType.ContEnsure)
        End If
    End Sub

    Private Sub LoadVFOrWait(ByVal vstrPathFile As String, ByVal vintRecentInd As Integer)
        Dim frm As Form = TrainingRunning()
        If Not frm Is Nothing Then
            If vstrPathFile <> "" Then gNotify.Frame_mAction.SetLoadVF(vstrPathFile) Else gNotify.Frame_mAction.SetLoadLastVF(vintRecentInd)
            EndTrainingFor(frm)
            Exit Sub
        End If
        If vstrPathFile = "" Then vstrPathFile = mFileDir.RecentPathFile(vintRecentInd)
        OpenVF(vstrPathFile)
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOpen.Click, lstFile.DoubleClick
        If lstFile.SelectedIndex < 0 Then
            cmdOpenOther_Click(sender, e)
            Exit Sub
        End If
        LoadVFOrWait(mFileDir.PathFiles(lstFile.SelectedIndex), -1)
    End Sub

    Private Sub cmdOpenOther_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOpenOther.Click, mmuOpen.Click
        dlgOpen.FileName = ""
        dlgOpen.CheckFileExists = True
        dlgOpen.Filter = Ty("Vokabeldateien§§") & " (*" & clsFileDir.mstrVF_SUFFIX & ")|*" & clsFileDir.mstrVF_SUFFIX & "|" & Ty("Alle Dateien§§") & " (*.*)|*.*"
        If dlgOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        LoadVFOrWait(dlgOpen.FileName, -1)
    End Sub

    Private Sub mmuRecent_Click(ByVal sender As Object, ByVal e As EventArgs)
        LoadVFOrWait("", CInt(CType(sender, ToolStripItem).Tag))
    End Sub

    Private Sub mmuClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuClose.Click
        Dim frm As Form = TrainingRunning()
        If Not frm Is Nothing Then
            gNotify.Frame_mAction.SetCloseVF()
            EndTrainingFor(frm)
            Exit Sub
        End If
        CloseVF()
    End Sub

    Private Sub mmuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With no file open, the last file is opened, or else the first sample file.
    ''' </summary>
    Private Sub frmFrame_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        RefreshFileDir()
        ButtonsUserLevel()
        If VFIsOpen() Then
            SetMenuStep(False, 3)
        ElseIf mFileDir.RecentCount > 0 AndAlso IO.File.Exists(mFileDir.RecentPathFile(0)) Then
            OpenVF(mFileDir.RecentPathFile(0))
        ElseIf mFileDir.PathFiles.Count > 0 Then
            OpenVF(mFileDir.PathFiles(0))
        Else
            SetMenuStep(False, 2)
        End If
    End Sub

#End Region

#Region "Working forms"

    ''' <summary>
    ''' Shows a working form. An MDI child of the frame is shown maximized in it and takes the
    ''' frame's command bar (its Back button goes to the form) until it hides; any other form is
    ''' shown modal until it hides.
    ''' </summary>
    Friend Sub ShowWithCmdGen(ByVal vfrm As Form, ByVal veintForm As modForms.genuForm)
        If vfrm.MdiParent Is Me Then
            mfrmCmdGen = vfrm
            RemoveHandler vfrm.VisibleChanged, AddressOf CmdGenForm_VisibleChanged
            AddHandler vfrm.VisibleChanged, AddressOf CmdGenForm_VisibleChanged
            flpTasks.Visible = IsSelectionForm(vfrm)
            ' A unit merges its own "Lektion" menu into the frame's: the frame's goes with the task buttons.
            mmuUnit.Visible = IsSelectionForm(vfrm)
            cmdSolveChar.Visible = False : cmdSolveWord.Visible = False : cmdSolveAll.Visible = False
            ' A running unit of these forms can be paused from the bar
            cmdPause.Visible = TypeOf vfrm Is frmTraining OrElse TypeOf vfrm Is frmConnect OrElse TypeOf vfrm Is frmMemo
            pnlFile.Visible = False
            Me.Show()
            vfrm.WindowState = FormWindowState.Maximized
            Dim blnShownAgain As Boolean = vfrm.IsHandleCreated AndAlso Not vfrm.Visible
            FormShow(vfrm, veintForm)
            ' Mono keeps a child maximized before its showing at its default bounds (larger than the
            ' client area, cut off at the bottom): it is maximized anew once shown.
            vfrm.WindowState = FormWindowState.Normal : vfrm.WindowState = FormWindowState.Maximized : vfrm.BringToFront()
            ' Mono raises a child's Activated only when its handle is made, not when it is shown
            ' again after hiding.
            If blnShownAgain AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then RaiseActivated(vfrm)
        Else
            If Not vfrm.Visible Then ShowModal(vfrm, Me)
        End If
    End Sub

    ''' <summary>
    ''' A key typed without Alt is no mnemonic: Mono would give a plain letter to the menus, and the
    ''' crossword could not be typed into.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        If (Control.ModifierKeys And Keys.Alt) <> Keys.Alt Then Return False
        Return MyBase.ProcessMnemonic(charCode)
    End Function

    Private Shared Function IsSelectionForm(ByVal vfrm As Form) As Boolean
        Return TypeOf vfrm Is frmFilter OrElse TypeOf vfrm Is frmTutUnit
    End Function

    Private Sub CmdGenForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As Form = CType(sender, Form)
        If frm.Visible Or Not frm Is mfrmCmdGen Then Exit Sub
        ' The command bar goes back to the form below (the selection), if one is shown.
        mfrmCmdGen = Nothing
        For Each frmChild As Form In Me.MdiChildren
            If frmChild.Visible AndAlso Not frmChild Is frm Then
                mfrmCmdGen = frmChild
                Exit For
            End If
        Next frmChild
        cmdBook.Visible = False
        cmdCorrect.Visible = False
        cmdPause.Visible = False
        Dim blnTasks As Boolean = (mintStep >= 3) AndAlso (mfrmCmdGen Is Nothing OrElse IsSelectionForm(mfrmCmdGen))
        flpTasks.Visible = blnTasks
        mmuUnit.Visible = blnTasks
    End Sub

    ''' <summary>
    ''' The command bar of a training: bookmark and correction buttons (the input switch is the
    ''' training's own).
    ''' </summary>
    Friend Sub ShowCmdGenTrain(ByVal vblnInputOn As Boolean)
        flpTasks.Visible = False
        cmdBook.Visible = True
        cmdCorrect.Visible = True
    End Sub

    ''' <summary>
    ''' The entry that the bookmark button marks.
    ''' </summary>
    Friend Property BookVocID() As Integer
        Get
            Return mintBookVocID
        End Get
        Set(ByVal value As Integer)
            mintBookVocID = value
            If value > 0 AndAlso Not gResults Is Nothing AndAlso value <= gResults.intNResult Then
                cmdBook.Text = IIf(gResults.bytBook(value) <> 0, Ty("Lesezeichen entfernen§§"), Ty("Lese&zeichen§§"))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The entry that the correction button opens in the editor.
    ''' </summary>
    Friend Property CorrectVocID() As Integer
        Get
            Return mintCorrectVocID
        End Get
        Set(ByVal value As Integer)
            mintCorrectVocID = value
        End Set
    End Property

    Private Sub cmdBook_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBook.Click
        If mintBookVocID <= 0 OrElse mintBookVocID > gResults.intNResult Then Exit Sub
        gResults.bytBook(mintBookVocID) = CByte(IIf(gResults.bytBook(mintBookVocID) <> 0, 0, 1))
        BookVocID = mintBookVocID
    End Sub

    Private Sub cmdPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPause.Click
        If TypeOf mfrmCmdGen Is frmTraining Then CType(mfrmCmdGen, frmTraining).Pause()
        If TypeOf mfrmCmdGen Is frmConnect Then CType(mfrmCmdGen, frmConnect).Pause()
        If TypeOf mfrmCmdGen Is frmMemo Then CType(mfrmCmdGen, frmMemo).Pause()
    End Sub

    Private Sub cmdSolveChar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSolveChar.Click
        frmCrossword.cmdSolveChar_Click()
    End Sub

    Private Sub cmdSolveWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSolveWord.Click
        frmCrossword.cmdSolveWord_Click()
    End Sub

    Private Sub cmdSolveAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSolveAll.Click
        frmCrossword.cmdSolveAll_Click()
    End Sub

    ''' <summary>
    ''' Ends the training and opens the entry in the editor (the training form asks to save the
    ''' unit for later).
    ''' </summary>
    Private Sub cmdCorrect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCorrect.Click
        Dim frm As Form = TrainingRunning()
        If mintCorrectVocID <= 0 Then Exit Sub
        gVFUserOpt.mintEditLastVocId = mintCorrectVocID
        If frm Is Nothing Then
            mmuEditVoc_Click(mmuEditVoc, EventArgs.Empty)
        Else
            gNotify.Frame_mAction.SetCorrectEntry()
            EndTrainingFor(frm)
        End If
    End Sub

    ''' <summary>
    ''' Keys of the working forms: Escape goes back, Enter starts the first task of the selection
    ''' (with vblnEnterStarts).
    ''' </summary>
    Friend Sub GenKeyPress(ByVal e As KeyPressEventArgs, ByVal vblnEnterStarts As Boolean)
        Select Case e.KeyChar
            Case ChrW(Keys.Escape)
                e.Handled = True
                cmdGenBack_Click(cmdGenBack, EventArgs.Empty)
            Case ChrW(Keys.Enter)
                If vblnEnterStarts AndAlso flpTasks.Visible Then
                    e.Handled = True
                    StartTask(clsTaskFrame.menuType.Train)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Back: from a working form to the step before (its own back or cancel), from the
    ''' selection to the file step.
    ''' </summary>
    Private Sub cmdGenBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGenBack.Click
        Dim frm As Form = mfrmCmdGen
        If frm Is Nothing OrElse Not frm.Visible Then
            If mintStep >= 3 Then CloseVF()
            Exit Sub
        End If
        If TypeOf frm Is frmFilter Then
            CType(frm, frmFilter).cmdCancel_Click(cmdGenBack, EventArgs.Empty)
        ElseIf TypeOf frm Is frmTutUnit Then
            CType(frm, frmTutUnit).cmdBack_Click()
        Else
            ' The working forms treat a close as their own back (asking to save where needed).
            frm.Close()
        End If
    End Sub

#End Region

#Region "Tasks"

    Private Sub cmdTask_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim eintTask As clsTaskFrame.menuType
        If TypeOf sender Is Control Then
            eintTask = CType(CType(sender, Control).Tag, clsTaskFrame.menuType)
        Else
            eintTask = CType(CType(sender, ToolStripItem).Tag, clsTaskFrame.menuType)
        End If
        Dim frm As Form = TrainingRunning()
        If Not frm Is Nothing Then
            gNotify.Frame_mAction.SetPerformTask(eintTask)
            EndTrainingFor(frm)
            Exit Sub
        End If
        StartTask(eintTask)
    End Sub

    ''' <summary>
    ''' The selection form on show: the tutor's unit or the frame's filter.
    ''' </summary>
    Private Function SelectionForm() As Form
        If Not TutUnitShown() Is Nothing Then Return TutUnitShown()
        Return FilterFrame()
    End Function

    ''' <summary>
    ''' Makes the selection of the selection form on show and gets its entries; Nothing when the
    ''' selection is empty (the form has told the user).
    ''' </summary>
    Friend Function MakeSelection() As clsSelection
        Dim objSel As New clsSelection
        Dim frm As Form = SelectionForm()

        If TypeOf frm Is frmTutUnit Then
            If Not CType(frm, frmTutUnit).MakeSelection() Then Return Nothing
            CType(frm, frmTutUnit).PreOutputFrame(objSel)
        Else
            gUnitOpt.mblnThisIsTutUnit = False
            If Not CType(frm, frmFilter).MakeSelection(True) Then Return Nothing
            objSel.GetFromFilter(gVF, gResults, True, False)
        End If
        gStatus.mintSelected = objSel.Count
        gStatus.Show()
        If objSel.IsEmpty Then Return Nothing
        Return objSel
    End Function

    ''' <summary>
    ''' Starts a task on the selection: a training type, a game, an output form or the editor.
    ''' </summary>
    Friend Sub StartTask(ByVal veintTask As clsTaskFrame.menuType)
        Dim objSel As clsSelection

        If Not VFIsOpen() Then Exit Sub
        If veintTask = clsTaskFrame.menuType.DBEdit Then
            mmuEditVoc_Click(mmuEditVoc, EventArgs.Empty)
            Exit Sub
        End If

        objSel = MakeSelection()
        If objSel Is Nothing Then Exit Sub

        Select Case veintTask
            Case clsTaskFrame.menuType.TextExport, clsTaskFrame.menuType.TextImport, clsTaskFrame.menuType.ExportDB, clsTaskFrame.menuType.PrintCard
                If gfrmOutputFrame Is Nothing OrElse gfrmOutputFrame.IsDisposed Then gfrmOutputFrame = New frmOutputFrame
                gfrmOutputFrame.ShowTask(veintTask, objSel)
                SetMenuStep(veintTask = clsTaskFrame.menuType.TextImport, 3)
            Case Else
                StartUnit(veintTask, objSel)
        End Select
    End Sub

    ''' <summary>
    ''' A new unit of the selection's entries in the form of the train type.
    ''' </summary>
    Private Sub StartUnit(ByVal veintTask As clsTaskFrame.menuType, ByVal vSelection As clsSelection)
        Dim blnTut As Boolean = gUnitOpt.mblnThisIsTutUnit

        gNotify.Frame_mAction.Clear()
        gUnitOpt.meintTrainType = clsTaskFrame.TrainTypeOf(veintTask)
        gUnitOpt.mblnThisIsTutUnit = blnTut
        gUnitOpt.mshoLearnMode = IIfSho(mmuExam.Checked, genuLM.Exam, genuLM.Training)
        gUnitOpt.mblnExamRunning = mmuExam.Checked
        ' Multiple choice asks one question among its answers, connect a column of them with two
        ' wrong ones, view each answer beside its question
        If gUnitOpt.meintTrainType = genuTT.MChoice Then
            gUnitOpt.mshoNConQu = 1 : gUnitOpt.mshoNConQuR = 1 : gUnitOpt.mshoNConAnW = 4
        Else
            gUnitOpt.mshoNConQu = 5 : gUnitOpt.mshoNConQuR = 5 : gUnitOpt.mshoNConAnW = IIfSho(gUnitOpt.meintTrainType = genuTT.View, 0, 2)
        End If
        gUnitOpt.mshoNConAn = gUnitOpt.mshoNConQuR + gUnitOpt.mshoNConAnW
        gAbfs.CreateFromSelection(vSelection, clsAbf.menuCont.Translation, clsAbf.menuDirec.Lang1ToLang2)
        gUnitOpt.mintNAbfStart = gAbfs.Count
        gNotify.Train_mLearnSys = gLearnSystems.mSys(gUnitOpt.mshoISysLearn)
        gNotify.Train_mblnStartUnit = True
        gNotify.Train_mblnContinueUnit = False
        ShowUnitForm(veintTask)
    End Sub

    ''' <summary>
    ''' Continues a saved unit (the unit file of the training forms).
    ''' </summary>
    Private Sub ContinueUnit(ByVal vstrPathFile As String, ByVal vblnIsTutUnit As Boolean)
        If vstrPathFile = "" OrElse Not IO.File.Exists(vstrPathFile) Then Exit Sub
        gUnitOpt.LoadVT3(vstrPathFile)
        gUnitOpt.mblnThisIsTutUnit = vblnIsTutUnit
        gNotify.Train_mstrSaveUnitPathFile = vstrPathFile
        gNotify.Train_mblnStartUnit = False
        gNotify.Train_mblnContinueUnit = True
        Select Case gUnitOpt.meintTrainType
            Case genuTT.Connect, genuTT.MChoice, genuTT.View : ShowUnitForm(clsTaskFrame.menuType.Connect)
            Case genuTT.Cross : ShowUnitForm(clsTaskFrame.menuType.Cross)
            Case genuTT.Search : ShowUnitForm(clsTaskFrame.menuType.Search)
            Case genuTT.None : ShowUnitForm(clsTaskFrame.menuType.Memo)
            Case Else : ShowUnitForm(clsTaskFrame.menuType.Train)
        End Select
    End Sub

    Private Sub ShowUnitForm(ByVal veintTask As clsTaskFrame.menuType)
        Select Case veintTask
            Case clsTaskFrame.menuType.View, clsTaskFrame.menuType.Connect, clsTaskFrame.menuType.MChoice
                ShowWithCmdGen(frmConnect, modForms.genuForm.Connect)
            Case clsTaskFrame.menuType.Memo
                ShowWithCmdGen(frmMemo, modForms.genuForm.Memo)
            Case clsTaskFrame.menuType.Cross, clsTaskFrame.menuType.Search
                frmCrossword.TrainType = gUnitOpt.meintTrainType
                ShowWithCmdGen(frmCrossword, modForms.genuForm.Crossword)
                ' The puzzle's solutions: a letter and a word of the crossword, the whole puzzle
                cmdSolveChar.Visible = veintTask = clsTaskFrame.menuType.Cross
                cmdSolveWord.Visible = veintTask = clsTaskFrame.menuType.Cross
                cmdSolveAll.Visible = True
            Case Else
                ShowWithCmdGen(frmTraining, modForms.genuForm.Training)
        End Select
    End Sub

#End Region

#Region "Menus"

    Friend Sub mmuEditVoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuEditVoc.Click
        ' A correction asked for during a training ends here.
        gNotify.Frame_mAction.Clear()
        If Not VFIsOpen() Then Exit Sub
        If Not mfrmFilter Is Nothing AndAlso mfrmFilter.Visible Then mfrmFilter.MakeSelection(False)
        ' The editor saves on OK only with write access, which its CloseForm gives back.
        If gVF.SetWriteAccess(gAct.meintLocation, gAct.PathFile, True) <> genuVFOpenError.None Then Exit Sub
        ' The filter's chapter tree would keep the counts and entries from before the editing.
        DropSelectionForms()
        ShowWithCmdGen(frmDBEdit, modForms.genuForm.DBEdit)
    End Sub

    ''' <summary>
    ''' The dictionary is the editor with its search shown and focused.
    ''' </summary>
    Friend Sub mmuDict_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuDict.Click
        If Not frmDBEdit.Visible Then mmuEditVoc_Click(sender, e)
        If Not frmDBEdit.Visible Then Exit Sub
        frmDBEdit.DictPre()
        frmDBEdit.tabEdit.SelectedTab = frmDBEdit.tpgEntry
        SetChk(frmDBEdit.chkSearch, True)
        frmDBEdit.DictPost()
        SecureSetFocus(frmDBEdit.txtSearch)
    End Sub

    ''' <summary>
    ''' A new tutorial on the entries of the selection.
    ''' </summary>
    Friend Sub mmuTutNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuTutNew.Click
        Dim objSel As clsSelection
        If Not VFIsOpen() Then Exit Sub
        If Not TutUnitShown() Is Nothing Then TutUnitShown().CloseForm()
        objSel = New clsSelection
        If Not FilterFrame().Visible Then FilterFrame().CallShow(frmFilter.menuClient.Frame, False, False)
        If Not FilterFrame().MakeSelection(True) Then Exit Sub
        objSel.GetFromFilter(gVF, gResults, False, False)
        If frmTutStart.CallShow(True, objSel, clsTutorial.menuModel.EndDate) <> DialogResult.OK Then Exit Sub
        gVFUserOpt.mblnTutActive = True
        gVFUserOpt.mshoFilterMode = CShort(gVFUserOpt.mshoFilterMode Or 2)
        gNotify.TutUnit_mblnNextUnit = True
        SetMenuStep(False, 3)
    End Sub

    Friend Sub mmuTutUnit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuTutUnit.Click
        If Not VFIsOpen() OrElse Not gVFUserOpt.mblnTutActive Then Exit Sub
        gVFUserOpt.mshoFilterMode = CShort(gVFUserOpt.mshoFilterMode Or 2)
        gNotify.TutUnit_mblnNextUnit = True
        SetMenuStep(False, 3)
    End Sub

    ''' <summary>
    ''' The file items of a form's help menu are shown when a file is open.
    ''' </summary>
    Friend Sub HelpOnFileRefresh(ByVal vmmuSep As ToolStripSeparator, ByVal vmmuInfoFile As ToolStripMenuItem, ByVal vmmuInfoAbbrev As ToolStripMenuItem, ByVal vmmuInfoMusic As ToolStripMenuItem)
        Dim blnOpen As Boolean = VFIsOpen()
        vmmuSep.Visible = blnOpen
        vmmuInfoFile.Visible = blnOpen
        vmmuInfoAbbrev.Visible = blnOpen AndAlso gVF.Stys.mintNSty > 0
        vmmuInfoMusic.Visible = blnOpen AndAlso Not gMusic Is Nothing
    End Sub

    Friend Sub mmuInfoFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuInfoFile.Click
        If Not VFIsOpen() Then Exit Sub
        gVF.CalcNVoc()
        MsgBox(Tx(Ty("Vokabeldatei: ~1~2Vokabeln: ~3~2Ausgewählt: ~4§§"), gAct.PathFile, vbCrLf, CultStr(gVF.mintNVoc), CultStr(gResults.intFilterCount)), MsgBoxStyle.Information, Ty("Info zur Vokabeldatei§§"))
    End Sub

    ''' <summary>
    ''' The style abbreviations of the file.
    ''' </summary>
    Friend Sub mmuInfoAbbrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuInfoAbbrev.Click
        Dim sb As New Text.StringBuilder
        If Not VFIsOpen() Then Exit Sub
        For shoI As Integer = 0 To gVF.Stys.mintNSty - 1
            sb.AppendLine(gVF.Stys.mSty(shoI).mstrShortcut & " = " & gVF.Stys.mSty(shoI).mstrStyleName)
        Next shoI
        MsgBox(sb.ToString(), MsgBoxStyle.Information, Ty("Abkürzungen§§"))
    End Sub

    ''' <summary>
    ''' Music on or off.
    ''' </summary>
    Friend Sub mmuInfoMusic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuInfoMusic.Click
        mmuInfoMusic.Checked = Not mmuInfoMusic.Checked
        If mmuInfoMusic.Checked Then gMusic.Play(clsMusic.menuEvent.Session, genuTT.None)
    End Sub

    Friend Sub mmuHelpIndex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuHelpIndex.Click
        ShowHelpFile(HelpNavigator.Index)
    End Sub

    Friend Sub mmuHelpContext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuHelpContext.Click
        ShowHelpFile(HelpNavigator.TableOfContents)
    End Sub

    Friend Sub mmuHelpContents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuHelpContents.Click
        ShowHelpFile(HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' The help file beside the program.
    ''' </summary>
    Private Sub ShowHelpFile(ByVal veintNav As HelpNavigator)
        Dim strFile As String = IO.Path.Combine(Application.StartupPath, "Vokabeltrainer.chm")
        If IO.File.Exists(strFile) Then
            Help.ShowHelp(Me, strFile, veintNav)
        Else
            MsgBox(Ty("Die Hilfedatei wurde nicht gefunden.§§"), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' The user level buttons 1 (beginner), 2 (normal), 3 (expert).
    ''' </summary>
    Friend Sub cmdUserLevel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _cmdUserLevel_1.Click, _cmdUserLevel_2.Click, _cmdUserLevel_3.Click
        If sender Is _cmdUserLevel_1 Then
            gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Beginner
        ElseIf sender Is _cmdUserLevel_2 Then
            gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Normal
        Else
            gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Expert
        End If
        ButtonsUserLevel()
        SaveUser(gUser)
        If Not mfrmFilter Is Nothing AndAlso mfrmFilter.Visible Then mfrmFilter.SetLevel(False)
    End Sub

    Private Sub ButtonsUserLevel()
        _cmdUserLevel_1.FlatStyle = IIf(gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Beginner, FlatStyle.Flat, FlatStyle.Standard)
        _cmdUserLevel_2.FlatStyle = IIf(gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Normal, FlatStyle.Flat, FlatStyle.Standard)
        _cmdUserLevel_3.FlatStyle = IIf(gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Expert, FlatStyle.Flat, FlatStyle.Standard)
    End Sub

#End Region

#Region "Styles"

    ''' <summary>
    ''' Before the style dialog (called on the class by the editor): the user's data of the open
    ''' file is saved, since the dialog may change the styles the results refer to.
    ''' </summary>
    Friend Shared Sub StylePrepare()
        If gVF Is Nothing OrElse Not gVF.IsLoaded Then Exit Sub
        gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
    End Sub

#End Region

#Region "Tutor"

    ''' <summary>
    ''' The tutor's name in the title while its unit is shown; Nothing takes it away.
    ''' </summary>
    Friend Sub TutPicShow(ByVal vTutorial As clsTutorial)
        ShowStatus()
        If Not vTutorial Is Nothing AndAlso Not vTutorial.TutSys Is Nothing Then
            Me.Text = Me.Text & " - " & Tx(Ty("Tutor: ~1§§"), vTutorial.TutSys.mstrName)
        End If
    End Sub

    ''' <summary>
    ''' The tutor's remark on the state of the tutorial, once per session.
    ''' </summary>
    Friend Sub TutShowRemark()
        gVFUserOpt.mintSessionOfLastTutRemark = gUser.mintSession
        MsgBox(gTutorial.Remark(gVF, gResults), MsgBoxStyle.Information, Ty("Tutor§§"))
    End Sub

#End Region

#Region "End"

    ''' <summary>
    ''' Ends the program: the open file and the user are saved; with vblnClose the frame closes
    ''' (not when called from its own closing).
    ''' </summary>
    Friend Sub ShutDown(Optional ByVal vblnClose As Boolean = True)
        If mblnShuttingDown Then Exit Sub
        mblnShuttingDown = True
        Try
            ' Closing validates the boxes of the tutor's unit, which plan a unit: it closes while
            ' the file is still open.
            For Each frm As Form In Me.MdiChildren
                If TypeOf frm Is frmTutUnit Then FormClose(frm)
            Next frm
            If VFIsOpen() Then gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, True, Nothing)
            SaveUser(gUser)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", "")
        End Try
        If vblnClose Then Me.Close()
    End Sub

    ''' <summary>
    ''' A running training ends first (it asks to save its unit); it then calls ShutDown.
    ''' </summary>
    Private Sub frmFrame_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim frm As Form
        If mblnShuttingDown Then Exit Sub
        frm = TrainingRunning()
        If Not frm Is Nothing Then
            e.Cancel = True
            gNotify.Frame_mblnShutDown = True
            frm.Close()
            Exit Sub
        End If
        ShutDown(False)
    End Sub

    ''' <summary>
    ''' The user's data of a file (results, tutorial) needs a user: with nobody logged in, the
    ''' login comes once the frame is shown, and the open file is read again with the user's data.
    ''' </summary>
    Private Sub frmFrame_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim strPathFile As String
        If gUser.IsLoggedIn Then Exit Sub
        If Not frmLogin.CallShow() Then Exit Sub
        strPathFile = gAct.PathFile
        ' The file was read without a user: that data is dropped, not saved as the user's own.
        If VFIsOpen() Then gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, False, Nothing)
        If strPathFile <> "" Then OpenVF(strPathFile) Else RefreshFileDir()
    End Sub

    Private Sub frmFrame_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If ActiveMdiChild Is Nothing Then GenKeyPress(e, False)
    End Sub

#End Region

End Class
