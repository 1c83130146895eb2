''' <summary>
''' The output frame: an MDI parent for the output forms (text export and import, export to a
''' vocabulary file, print cards) of a selection. ShowTask shows it modal over the main window with
''' the form of the task; its buttons preview, start and close that form.
''' </summary>
Friend Class frmOutputFrame

    Private mSelection As New clsSelection
    Private mfrmActive As Form
    Private meintTask As clsTaskFrame.menuType

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.Frame, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
    End Sub

    ''' <summary>
    ''' The entries the output forms work on.
    ''' </summary>
    Friend ReadOnly Property Selection() As clsSelection
        Get
            Return mSelection
        End Get
    End Property

    Friend ReadOnly Property SelectionCount() As Integer
        Get
            Return mSelection.Count
        End Get
    End Property

    ''' <summary>
    ''' Shows the form of an output task for the selection, and waits until the user closes it.
    ''' </summary>
    Friend Sub ShowTask(ByVal veintTask As clsTaskFrame.menuType, ByVal vSelection As clsSelection)
        Dim frm As Form

        meintTask = veintTask
        mSelection = vSelection
        lblSelection.Text = Tx(Ty("Ausgewählt: ~1 Vokabeln§§"), CultStr(mSelection.Count))
        cmdPreview.Visible = True
        cmdStart.Enabled = True
        panSelection.Visible = True

        Select Case veintTask
            Case clsTaskFrame.menuType.TextExport
                gNotify.TextFile_mblnImport = False
                frm = frmTextFile
            Case clsTaskFrame.menuType.TextImport
                gNotify.TextFile_mblnImport = True
                frm = frmTextFile
            Case clsTaskFrame.menuType.ExportDB
                frm = frmExportDB
                cmdPreview.Visible = False
            Case clsTaskFrame.menuType.PrintCard
                frm = frmPrintCard
            Case Else
                UnexpectedCase("")
                Exit Sub
        End Select

        ' The output forms close with the frame and are made anew: they take their standard
        ' settings again.
        gNotify.TextFile_mblnLoadStandardTx = True
        gNotify.PrintCard_mblnLoadStandard = True
        gNotify.ExportDB_mblnLoadStandard = True
        ShowWithCmdGen(frm, modForms.genuForm.Frame)
        If Not Me.Visible Then Me.ShowDialog(gfrmFrame)
    End Sub

    ''' <summary>
    ''' A child of the output frame is shown maximized in it and takes the frame's buttons; any
    ''' other form is shown modal over it.
    ''' </summary>
    Friend Sub ShowWithCmdGen(ByVal vfrm As Form, ByVal veintForm As modForms.genuForm)
        If vfrm.MdiParent Is Me Then
            mfrmActive = vfrm
            vfrm.WindowState = FormWindowState.Maximized
            FormShow(vfrm, veintForm)
        Else
            ShowModal(vfrm, Me)
        End If
    End Sub

    ''' <summary>
    ''' Export to a vocabulary file has no preview; its start button is enabled when a target is
    ''' chosen.
    ''' </summary>
    Friend Sub ShowCmdGenExportDB(ByVal vblnShow As Boolean)
        cmdPreview.Visible = False
        cmdStart.Enabled = vblnShow
    End Sub

    ''' <summary>
    ''' The file of the standard settings of an output form, in the user's folder; "" when there is
    ''' none yet.
    ''' </summary>
    Friend Function SettingsStandardPathFile(ByVal veintType As clsFileList.menuType) As String
        Dim strPathFile As String
        Try
            strPathFile = IO.Path.Combine(gUser.mstrPathTrain, "Standard_" & veintType.ToString() & ".txt")
            If IO.File.Exists(strPathFile) Then Return strPathFile
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", "")
        End Try
        Return ""
    End Function

    Friend Sub GenKeyPress(ByVal e As KeyPressEventArgs, ByVal vblnEnterStarts As Boolean)
        Select Case e.KeyChar
            Case ChrW(Keys.Escape)
                e.Handled = True
                cmdBack_Click(cmdBack, EventArgs.Empty)
            Case ChrW(Keys.Enter)
                If vblnEnterStarts AndAlso cmdStart.Enabled Then
                    e.Handled = True
                    cmdStart_Click(cmdStart, EventArgs.Empty)
                End If
        End Select
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreview.Click
        If TypeOf mfrmActive Is frmTextFile Then
            If Not gNotify.TextFile_mblnImport Then CType(mfrmActive, frmTextFile).TextExport(True, mSelection)
        ElseIf TypeOf mfrmActive Is frmPrintCard Then
            CType(mfrmActive, frmPrintCard).ShowPreview(mSelection)
        End If
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStart.Click
        If TypeOf mfrmActive Is frmTextFile Then
            If gNotify.TextFile_mblnImport Then
                CType(mfrmActive, frmTextFile).TextImport(mSelection)
            Else
                CType(mfrmActive, frmTextFile).TextExport(False, mSelection)
            End If
        ElseIf TypeOf mfrmActive Is frmPrintCard Then
            CType(mfrmActive, frmPrintCard).Print(mSelection)
        ElseIf TypeOf mfrmActive Is frmExportDB Then
            CType(mfrmActive, frmExportDB).StartExport(mSelection)
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBack.Click
        If TypeOf mfrmActive Is frmTextFile Then
            CType(mfrmActive, frmTextFile).CloseForm()
        ElseIf TypeOf mfrmActive Is frmPrintCard Then
            CType(mfrmActive, frmPrintCard).CloseForm()
        ElseIf TypeOf mfrmActive Is frmExportDB Then
            CType(mfrmActive, frmExportDB).CloseForm()
        End If
        mfrmActive = Nothing
        ' A modal dialog ends through its result: under Mono, Hide alone leaves the owner disabled.
        If Modal Then DialogResult = DialogResult.OK Else Me.Hide()
        ' A text import changes the file: the frame's step follows what the import asked for.
        Select Case gNotify.Frame_meintTextFileImportResult
            Case frmTextFile.menuImportResult.MenuStep_1_2
                gfrmFrame.SetMenuStep(True, 2)
            Case frmTextFile.menuImportResult.MenuStep_3_4
                ' The chapter tree of the frame's filter shows the imported entries.
                If gfrmFrame.FilterFrame().Visible Then gfrmFrame.FilterFrame().RefreshChapDir(True)
                gfrmFrame.SetMenuStep(True, 3)
        End Select
        gNotify.Frame_meintTextFileImportResult = frmTextFile.menuImportResult.None
    End Sub

    Private Sub frmOutputFrame_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If UserIsClosing(Me, e) Then
            e.Cancel = True
            cmdBack_Click(cmdBack, EventArgs.Empty)
        End If
    End Sub

End Class
