' A maximized child window of the output frame where the user picks the targets for an export: a
' new file, one or more existing files from a checklist, or both. It also sets the export options
' and then starts the export. mOpt holds those options. SetToFrm and GetFromFrm copy them between
' mOpt and the controls, and they are kept between sessions as a string in
' gVFUserOpt.mstrExportDBPref. Setup runs on first activation rather than on Load, and user closes
' are intercepted so that CloseForm can save the options first.
Option Strict On
Option Explicit On

Imports System.ComponentModel

Partial Friend Class frmExportDB
	Inherits System.Windows.Forms.Form

	Private Const meintForm As modForms.genuForm = modForms.genuForm.ExportDB


	''' <summary>
	''' Set only after InitializeComponent, so change handlers fired while the designer code sets
	''' control values exit early. Changes made after that, such as the combo fills, do reach
	''' ShowControls.
	''' </summary>
	Private mblnInitializeDone As Boolean
	''' <summary>
	''' Activated fires each time this child window regains focus, so this flag limits the setup to
	''' the first activation.
	''' </summary>
	Private mblnActivated As Boolean
	Friend mOpt As New clsExportDBOpt
	Friend mblnChanging As Boolean

	Public Sub New()
		InitializeComponent()
		mblnInitializeDone = True
		Me.MdiParent = gfrmOutputFrame
		Ty(Me, ToolTip1, genuForm.ExportDB, clsUserInterface.menuResolveMode.FirstTime)
		gColors.NewColors(Me, genuForm.ExportDB, clsColors.menuResolveMode.FirstTime)

		Call CboFill(cboStyle, Ty("Von Quelldatei nehmen#Von Zieldatei nehmen#Quelldatei und Zieldatei abgleichen§01228§"), 2)
		Call CboFill(cboCat, Ty("Komplett übertragen#Nur verwendete Einträge übertragen#Nicht übertragen§01229§"), 0)

	End Sub

	Private Sub frmExportDB_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
		If mblnActivated Then Exit Sub
		mblnActivated = True

		' Integer division splits the list's client width into three equal columns, for example
		' 600 pixels gives columns of 200.
		lstVFile.ColumnWidth = lstVFile.ClientRectangle.Width \ 3

		Call FillLstVFile()
		' The flag is cleared at once, so standard settings load only on this activation.
		' OptionsSet runs afterwards, so non-empty stored preferences override them.
		If gNotify.ExportDB_mblnLoadStandard Then
			gNotify.ExportDB_mblnLoadStandard = False
			Call StandardLoadOrSet()
		End If
		Call OptionsSet()

		Call SetTab(tabExport, tpgDest)


		Call MousePointerDefault()
		Call gHelp.SetTopic(Me)
	End Sub

	Private Sub cboCat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCat.SelectedIndexChanged
		If Not mblnInitializeDone Then Exit Sub
		Call ShowControls()
	End Sub

	Private Sub chkNewFile_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNewFile.CheckStateChanged
		If Not mblnInitializeDone Then Exit Sub
		Call ShowControls()
	End Sub

	Private Sub chkVFile_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkVFile.CheckStateChanged
		If Not mblnInitializeDone Then Exit Sub
		Call ShowControls()
	End Sub

	''' <summary>
	''' The form is read into mOpt and stored before any check, so options persist even when
	''' validation stops. The checks run in order: a target is chosen, the new file has a name, and
	''' at least one existing file is checked. Each failure switches to the target tab, focuses the
	''' relevant control and reports the problem.
	''' </summary>
	Friend Sub StartExport(ByVal vSelection As clsSelection)
		Dim lngIdx As Integer
		Dim lngSelected As Integer

		Call OptionsGet()

		If Not BlnOfChk(chkNewFile) And Not BlnOfChk(chkVFile) Then
			Call SetTab(tabExport, tpgDest)
			Call SecureSetFocus(txtNewFile)
			MsgBox(Ty("Bitte geben Sie an, ob Sie die ausgewählten Vokabeln in eine neue Vokabeldatei oder in eine der vorhandenen Vokabeldateien exportieren möchten!§01230§"))
			Exit Sub
		End If
		If BlnOfChk(chkNewFile) Then
			If txtNewFile.Text = "" Then
				Call SetTab(tabExport, tpgDest)
				Call SecureSetFocus(txtNewFile)
				MsgBox(Ty("Bitte geben Sie den Namen der neuen Vokabeldatei ein, in die Sie die ausgewählten Vokabeln exportieren möchten!§01231§"))
				Exit Sub
			End If
		End If
		If BlnOfChk(chkVFile) Then
			lngSelected = 0
			If lstVFile.Items.Count > 0 Then
				For lngIdx = 0 To lstVFile.Items.Count - 1
					If lstVFile.GetItemChecked(lngIdx) Then lngSelected += 1
				Next
			End If
			If lngSelected = 0 Then
				Call SetTab(tabExport, tpgDest)
				Call SecureSetFocus(lstVFile)
				MsgBox(Ty("Bitte wählen Sie eine oder mehrere vorhandene Vokabeldateien aus der Liste aus, in die Sie die ausgewählten Vokabeln exportieren möchten!§01232§"))
				Exit Sub
			End If
		End If

		If Not gAccess.AllowsExportVF(True) Then Exit Sub

		' After the hand-off the list is rebuilt, which also clears every check.
		frmExportDBInfo.CallShow(vSelection)

		Call FillLstVFile()

	End Sub

	Friend Sub frmExportDB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Call gfrmOutputFrame.GenKeyPress(e, True)
	End Sub

	Friend Sub frmExportDB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
	End Sub

	Friend Sub frmExportDB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
	End Sub

	Private Sub frmExportDB_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs) Handles MyBase.Layout
		If Not LayoutAffectsControl(e, Me) Then Exit Sub
		' A restored window is forced back to maximized, so the form never stays in the normal
		' state.
		If Me.WindowState = FormWindowState.Normal Then
			Me.WindowState = FormWindowState.Maximized
		End If
	End Sub

	Private Sub frmExportDB_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
	End Sub

	Private Sub frmExportDB_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
		' The user close is cancelled because CloseForm performs its own validate, save, hide and
		' close sequence.
		If UserIsClosing(Me, e) Then
			Call CloseForm()
			e.Cancel = True
		End If
	End Sub

	Private Sub lstVFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVFile.SelectedIndexChanged
		If Not mblnInitializeDone Then Exit Sub
		Call ShowCmdStart()
	End Sub


	Private Sub txtNewFile_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtNewFile.Enter
		Call TxtEnter(sender, e)
	End Sub

	Private Sub txtNewFile_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNewFile.KeyPress
		' Marking the keystroke handled drops any character that IsInvalidFileNameChar rejects
		' before it reaches the text box.
		If IsInvalidFileNameChar(e.KeyChar, True, True) Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' Each target's controls are visible only while its checkbox is set. chkNoDoubleCat is hidden
	''' when the third category entry (index 2) is selected.
	''' </summary>
	Private Sub ShowControls()
		Dim blnTemp As Boolean
		blnTemp = BlnOfChk(chkNewFile)
		optPublic.Visible = blnTemp
		optPrivate.Visible = blnTemp
		lblNewFile.Visible = blnTemp
		txtNewFile.Visible = blnTemp

		blnTemp = BlnOfChk(chkVFile)
		lstVFile.Visible = blnTemp
		cmdVFAll.Visible = blnTemp
		cmdVFNone.Visible = blnTemp

		chkNoDoubleCat.Visible = cboCat.SelectedIndex <> 2
		Call ShowCmdStart()
	End Sub

	Private Sub ShowCmdStart()
		Dim blnShow As Boolean

		blnShow = BlnOfChk(chkVFile) And LstCheckedCount(lstVFile) > 0 Or BlnOfChk(chkNewFile) And Len(txtNewFile.Text) > 0
		gfrmOutputFrame.ShowCmdGenExportDB(True)
	End Sub

	Private Sub OptionsSet()
		' An empty string means nothing was stored, so the controls keep their current values.
		If Len(gVFUserOpt.mstrExportDBPref) > 0 Then
			mOpt.FromStringVT3(gVFUserOpt.mstrExportDBPref)
			Call mOpt.SetToFrm(Me)
		End If
	End Sub

	Private Sub OptionsGet()
		mOpt.GetFromFrm(Me)
		gVFUserOpt.mstrExportDBPref = mOpt.ToStringVT3
	End Sub

	Private Sub FillLstVFile()
		Dim lngIdx As Integer

		' Every listed file starts unchecked. With no files, chkVFile is disabled and cleared, so
		' only a new file can be chosen as a target.
		lstVFile.Items.Clear()
		Call gfrmFrame.mFileDir.FilesToLst(lstVFile, gAct, clsFileDirEntry.menuFileType.Voc, False)

		If lstVFile.Items.Count > 0 Then
			For lngIdx = 0 To lstVFile.Items.Count - 1
				Call lstVFile.SetItemChecked(lngIdx, False)
			Next lngIdx
			chkVFile.Enabled = True
		Else
			chkVFile.Enabled = False
			Call SetChk(chkVFile, False)
		End If
		Call ShowControls()
	End Sub

	Private Sub frmExportDB_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.HelpButtonClicked
		gNotify.All_mblnFromHint = True
		Call gHelp.ShowHint(False)
		' Cancelling stops the standard help-cursor mode and leaves only the application's hint.
		e.Cancel = True
	End Sub

	Friend Sub CloseForm()
		Call ValidateControls(Me)
		Call OptionsGet()
		' Hiding through FormHide comes before FormClose, passing whether the form was ever
		' activated.
		Call FormHide(Me, genuForm.ExportDB, mblnActivated)
		Call FormClose(Me)
	End Sub

	Private Sub HideForm()
		Call FormHide(Me, genuForm.ExportDB, mblnActivated)
	End Sub

	''' <summary>
	''' LoadVT3Settings returns 0 on success. An empty standard path or a non-zero result falls back
	''' to mOpt.SetPrefs.
	''' </summary>
	Private Sub StandardLoadOrSet()
		Dim blnOK As Boolean
		Dim strFileName As String

		strFileName = gfrmOutputFrame.SettingsStandardPathFile(clsFileList.menuType.ExportVoc)
		If Len(strFileName) > 0 Then
			If LoadVT3Settings(strFileName) = 0 Then blnOK = True
		End If

		If Not blnOK Then
			mOpt.SetPrefs()
			Call mOpt.SetToFrm(Me)
		End If
	End Sub

	Friend Function LoadVT3Settings(ByVal vstrPathFile As String) As Integer
		' The description and the controls are updated whatever the load returned.
		LoadVT3Settings = mOpt.LoadVT3(vstrPathFile)
		gfrmOutputFrame.txtSettingsDescription.Text = mOpt.mstrFileDescription
		Call mOpt.SetToFrm(Me)
	End Function

	Friend Function SaveVT3Settings(ByVal vstrPathFile As String) As Integer
		' Controls are read first, so the saved file reflects what is on screen, not an older
		' mOpt.
		Call mOpt.GetFromFrm(Me)
		SaveVT3Settings = mOpt.SaveVT3(vstrPathFile)
	End Function


	Private Sub cmdVFAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdVFAll.Click
		' Checks or unchecks every entry.
		Call LstCheck(lstVFile, True)
	End Sub

	Private Sub cmdVFNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdVFNone.Click
		Call LstCheck(lstVFile, False)
	End Sub

End Class
