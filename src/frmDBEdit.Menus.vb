' Handles the menu, button and combo-box events of the entry editing form, and rebuilds the form's
' state each time it becomes active again. ActivateForm refills the style combos and the dynamic
' style menu from gVF.Stys, adds an entry when the file has none, refreshes the grid dgvVoc and
' restores the last edited entry. Most menu handlers follow the same order: move focus away, call
' OptionsGet, recompute or save data, show another form, then call ActivateForm so the editor
' reflects any changes. Grid rows map to mSelection, whose positions are 1-based while row indices
' are 0-based; CurVocID and CurVocPos translate between the two. Clipboard handlers dispatch on
' the active control's name with its index stripped, and edits in rich text boxes are pushed
' through CutOrPastePerformed.
Partial Friend Class frmDBEdit
	Inherits System.Windows.Forms.Form
	
	Friend Sub ActivateForm()
		Me.Refresh()
		
		' On return from the media-show form the flag is consumed and the full rebuild is skipped;
		' only the mouse pointer is reset.
		If gNotify.DBEdit_mblnFromMedShow Then
			gNotify.DBEdit_mblnFromMedShow = False
			MousePointerDefault
			Exit Sub
		End If
		
		gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
		gFontMap.RefreshHelp(gVF, mmuSepFontMap, mmuFontMap(1), mmuFontMap(2), mmuFontMap(3), mmuFontMap(4), mmuFontMap(5))
		
		SetCmdSortToolTip
		
		dgvVoc.Font = NewSecureFont("Arial", dgvVoc.Font.Size, dgvVoc.Font.Style, dgvVoc.Font.Unit, 0)
		
		' cboStyle is cleared so its indices equal style indices 0 to mintStyAdd1 - 1, which
		' cboStyle_SelectedIndexChanged and mmuStyle_Click rely on; the search and replace combos
		' get the styles after whatever CboFill put in, and index 0 is selected in both
		' afterwards.
		cboStyle.Items.Clear
		CboFill(cboSearchFont, Ty("(Stil beliebig)§00704§"), -2)
		CboFill(cboReplaceFont, Ty("(Stil beliebig)§00705§"), -2)
		Dim strA As String
		Dim intI As Integer
		For intI = 0 To gVF.Stys.mintStyAdd1 - 1
			strA = gUserInterface.Translate(gVF.Stys.mSty(intI).mstrStyleName, clsUserInterface.menuTranslationType.clsSty_mstrStyleName)
			cboStyle.Items.Add(strA)
			cboSearchFont.Items.Add(strA)
			cboReplaceFont.Items.Add(strA)
		Next 
		SetCbo(cboSearchFont, 0)
		SetCbo(cboReplaceFont, 0)
		cboSearchFont.Refresh()
		cboReplaceFont.Refresh()
		
		OptionsSet(False)
		
		cmdShow.Visible = Not (gWinOpt.mblnEditShowImmediately)
		
		' Both current-entry parts, 1 and 2, take their language from the file.
		mCurEntry(1).Lang = gVF.mstrLang(1)
		mCurEntry(2).Lang = gVF.mstrLang(2)
		
		' An empty file gets one new entry so the grid has a row to edit; its ID becomes the
		' last-edited ID that is restored below.
		If gVF.mintNVoc = 0 Then
			Dim intVocIDNew As Integer = AddEntry(False, False)
			gVFUserOpt.mintEditLastVocId = intVocIDNew
		End If
		
		RefreshDgvVoc()
		
		RefreshDgvVocCols()
		
		SetVsbNumMinMaxLarge()
		
		' Restores the last edited entry by ID, then clears and invalidates both part views so
		' they repaint for that entry.
		If gVFUserOpt.mintEditLastVocId > 0 Then
			CurVocID = (gVFUserOpt.mintEditLastVocId)
			For intI = 1 To 2
				mVPView(intI).ClearPrin
				mViewCache(intI).ClearText
				picView(intI).Invalidate
			Next 
		End If
		
		chkSearchLang_1.Text = gVF.mstrLang(1)
		chkSearchLang_2.Text = gVF.mstrLang(2)
		
		' Style menu items are created lazily and never removed; mintNMmuStyle counts how many
		' exist. With 5 items and 3 styles, items 3 and 4 are hidden; with 7 styles, items 5 and 6
		' are created. The name suffix from DataStr(intI) lets mmuStyle_Click recover the index
		' through IndexOfName.
		For intI = 0 To gVF.Stys.mintStyAdd1 - 1
			If intI >= mintNMmuStyle Then
				mintNMmuStyle = intI + 1
				ReDim Preserve mmuStyle( intI)
				mmuStyle(intI) = New ToolStripMenuItem
				mmuStyle(intI).Name = "mmuStyle_" & DataStr(intI)
				mmuSelStyle.DropDownItems.Add(mmuStyle(intI))
				AddHandler mmuStyle(intI).Click, AddressOf mmuStyle_Click
			End If
			
			' Tx fills ~1 and ~2 from astrReplace, and the leading ampersand makes the first
			' shortcut character the menu mnemonic.
			Const strT As String = "&~1 = ~2"
			Dim astrReplace(1) As String
			astrReplace(0) = gVF.Stys.mSty(intI).mstrShortcut
			astrReplace(1) = gUserInterface.Translate(gVF.Stys.mSty(intI).mstrStyleName, clsUserInterface.menuTranslationType.clsSty_mstrStyleName)
			strA = Tx(strT, astrReplace)
			mmuStyle(intI).Text = strA
			mmuStyle(intI).Visible = True
		Next 
		If mintNMmuStyle > gVF.Stys.mintStyAdd1 Then
			For intI = gVF.Stys.mintStyAdd1 To mintNMmuStyle - 1
				mmuStyle(intI).Visible = False
			Next 
		End If
		
		picView_1.Cursor = System.Windows.Forms.Cursors.Default
		picView_2.Cursor = System.Windows.Forms.Cursors.Default
		
		Dim strFolder As String = gInstallInfo.AbsolutePathVT3(gVF.mMediaSources(1)(genuMT.Aud).FirstFolder, True, gAct, gUser)
		If Not (strFolder = vbNullString) Then
			AddDirSep(strFolder)
		End If
		
		' Runs the tab-change handler directly to sync tab-dependent state; mblnChangingTabEdit
		' marks this as a programmatic call for its duration.
		mblnChangingTabEdit = True
		tabEdit_SelectedIndexChanged(tabEdit, New System.EventArgs())
		mblnChangingTabEdit = False
		
		gVF.Stys.CalcBackwardsExists()
		
		MousePointerDefault
	End Sub
	
	''' <summary>
	''' Number of entries in the selection, which CurVocID treats as the number of usable grid rows.
	''' </summary>
	Private ReadOnly Property CurVocCount() As Integer
		Get
			CurVocCount = mSelection.Count
		End Get
	End Property
	
	''' <summary>
	''' The getter maps row r to mintVocID(r + 1), because mSelection positions start at 1. It
	''' returns -1 when there are no rows, no current row, or the row lies beyond the selection.
	''' </summary>
	Private Property CurVocID() As Integer
		Get
			If dgvVoc.RowCount <= 0 Then Return -1
			
			If dgvVoc.CurrentRow Is Nothing Then Return -1
			If dgvVoc.CurrentRow.Index >= mSelection.Count Then Return -1
			
			CurVocID = (mSelection.mintVocID(dgvVoc.CurrentRow.Index + 1))
		End Get
		Set(ByVal ValueNew As Integer)
			Try
				If CurVocCount <= 0 Then Exit Try
				
				' The setter keeps the current column. With no current cell it takes the first
				' visible column, because a DataGridView rejects an invisible cell as its current
				' cell.
				Dim intCurrentColumn As Integer
				If Not (dgvVoc.CurrentCell Is Nothing) Then
					intCurrentColumn = dgvVoc.CurrentCell.ColumnIndex
				Else
					intCurrentColumn = 0
					Dim intCol As Integer
					For intCol = 0 To dgvVoc.ColumnCount - 1
						If dgvVoc.Columns(intCol).Visible Then
							intCurrentColumn = intCol
							Exit For
						End If
					Next 
				End If
				
				' IndexOf gives a 1-based position: an ID at position 3 lands on row 2, and any
				' result outside the rows falls back to row 0.
				Dim intRow As Integer = mSelection.IndexOf(ValueNew) - 1
				If intRow >= 0 And intRow < dgvVoc.RowCount Then
					dgvVoc.CurrentCell = dgvVoc.Rows(intRow).Cells(intCurrentColumn)
				Else
					dgvVoc.CurrentCell = dgvVoc.Rows(0).Cells(intCurrentColumn)
				End If
			Catch excep As System.Exception
			End Try
		End Set
	End Property
	
	''' <summary>
	''' Works on the 0-based grid row directly and returns -1 when no row is current; the setter
	''' leaves the move to DgvSet and keeps the current column, or column 0 when no cell is current.
	''' </summary>
	Private Property CurVocPos() As Integer
		Get
			CurVocPos = -1
			If dgvVoc.CurrentRow Is Nothing Then
				Exit Property
			End If
			CurVocPos = dgvVoc.CurrentRow.Index
		End Get
		Set(ByVal ValueNew As Integer)
			Try
				If CurVocCount <= 0 Then Exit Try
				
				Dim intCurrentColumn As Integer
				If Not (dgvVoc.CurrentCell Is Nothing) Then
					intCurrentColumn = dgvVoc.CurrentCell.ColumnIndex
				Else
					intCurrentColumn = 0 
				End If
				
				DgvSet(dgvVoc, ValueNew, intCurrentColumn, True)
			Catch excep As System.Exception
			End Try
		End Set
	End Property
	
	''' <summary>
	''' False when no cell is current, so callers need no null check.
	''' </summary>
	Private ReadOnly Property CurVocIsInEditMode() As Boolean
		Get
			If dgvVoc.CurrentCell Is Nothing Then Return False
			Return dgvVoc.CurrentCell.IsInEditMode
		End Get
	End Property
	
	''' <summary>
	''' Skips changes made before initialization and while mintChanging is nonzero, so programmatic
	''' updates of the three category combos do not trigger evaluation.
	''' </summary>
	Private Sub cboCatTable_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCatTable_3.SelectedIndexChanged, cboCatTable_2.SelectedIndexChanged, cboCatTable_1.SelectedIndexChanged
		If Not (mblnInitializeDone) Then Exit Sub
		If mintChanging <> 0 Then Exit Sub
		
		CboCatTableEvaluate
	End Sub
	
	''' <summary>
	''' Item 0 acts as a prompt. Any other item inserts its two-character code at the caret of the
	''' last focused search or replace box, and the combo is reset to 0 at the end; that reset
	''' re-enters this handler and stops at the index-0 check.
	''' </summary>
	Private Sub cboSpecialChar_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSpecialChar.SelectedIndexChanged
		If Not (mblnInitializeDone) Then Exit Sub
		If cboSpecialChar.SelectedIndex = 0 Then Exit Sub
		
		Dim strSpecial As String
		Select Case cboSpecialChar.SelectedIndex
			Case 1 : strSpecial = "^a"
			Case 2 : strSpecial = "^t"
			Case 3 : strSpecial = "^?"
			Case 4 : strSpecial = "^#"
			Case 5 : strSpecial = "^$"
			Case 6 : strSpecial = "^_"
			Case 7 : strSpecial = "^^"
			Case Else : strSpecial = ""
		End Select
		
		If Not (String.IsNullOrEmpty(strSpecial)) And Not (txtLastSearchFocus Is Nothing) Then
			' The selection start is saved before the text is replaced, and the caret is then put
			' just after the insert: start 4 plus "^t" gives caret 6.
			Dim intSStart As Integer = txtLastSearchFocus.SelectionStart
			txtLastSearchFocus.SelectedText = strSpecial
			SecureSetFocus(txtLastSearchFocus)
			With txtLastSearchFocus
				.SelectionStart = intSStart + strSpecial.Length
				.SelectionLength = 0
			End With
		End If
		
		SetCbo(cboSpecialChar, 0)
	End Sub
	
	''' <summary>
	''' Applies the selected style index to the selection in the focused entry part, then runs the
	''' same key handler that typing runs, so the entry updates; an error sound plays when no line
	''' has focus.
	''' </summary>
	Private Sub cboStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStyle.SelectedIndexChanged
		If Not (mblnInitializeDone) Then Exit Sub
		If mblnChangingCboStyle Then Exit Sub
		
		Dim curEntry As clsCurEntry
		curEntry = clsCurEntry.mFocEntry
		If curEntry Is Nothing OrElse curEntry.Focus.CurLin Is Nothing Then
			clsAudio.PlayErrorSound()
			Exit Sub
		End If
		
		curEntry.SetStyleToSelection(cboStyle.SelectedIndex)
		
		With curEntry.Focus
			Select Case .Type
				
				Case clsCurFocus.menuType.Vok
					RtfVokKeyPressOrUp(curEntry.Part, curEntry.FocusedRtf)
				Case clsCurFocus.menuType.Add
					RtfAddKeyPressOrUp(curEntry.Part, curEntry.FocusedRtf)
					
			End Select
		End With
	End Sub
	
	
	''' <summary>
	''' Imports into the focused part, clamped to 1 or 2 so an out-of-range focus part still targets
	''' a real part.
	''' </summary>
	Private Sub cmdMed0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMed0.Click
		MediaImport(MinMaxInt(clsCurEntry.mintFocPart, 1, 2))
	End Sub
	
	Private Sub cmdMed1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMed1.Click
		MediaImport(1)
	End Sub
	
	Private Sub cmdMed2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMed2.Click
		MediaImport(2)
	End Sub
	
	''' <summary>
	''' Opens the category editor only when the file already has extra categories; otherwise it
	''' shows a message and stops.
	''' </summary>
	Friend Sub mmuCatEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuCatEdit.Click
		FocusSetAway
		Dim cats As New clsCats
		cats.Calc(gVF)
		If cats.Count = 0 Then
			Dim strT As String = Ty("Diese Vokabeldatei enthält noch keine Zusatzkategorien!§00706§")
			strT = strT & vbCrLf & Ty("Bitte verwenden Sie zunächst das Menü 'Zusatzkategorien " & "/ Erstellen', um eine neue Zusatzkategorie für " & "diese Vokabeldatei zu erstellen!§00707§")
			MsgBox(strT)
			Exit Sub
		End If
		cats.Dispose()
		
		' Clears the current ID, saves user data, stops media, stores options, saves the file and
		' resets the virtual grids before the category form is shown; afterwards this form is
		' shown again and rebuilt.
		mintCurVocID = - 1

		SaveUser(gUser)
		clsMedia.StopAudio()
		clsMedia.StopVideo()
		
		OptionsGet
		gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
		
		ResetVirtualDgvs
		
		gNotify.DBCat_mblnFromSort = False
		gfrmFrame.ShowWithCmdGen(frmDBCat, genuForm.DBCat)
		gfrmFrame.ShowWithCmdGen(Me, genuForm.DBEdit)
		ActivateForm
	End Sub
	
	''' <summary>
	''' Opens the filter dialog with True as the second argument; Cancel leaves the form unchanged,
	''' and any other result rebuilds it.
	''' </summary>
	Friend Sub mmuChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuChange.Click
		FocusSetAway
		
		OptionsGet
		
		CreateFrmFilterModal()
		If gfrmFilterModal.CallShow(frmFilter.menuClient.DBEdit, True, False) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		ActivateForm
	End Sub
	
	''' <summary>
	''' Rich boxes copy their selected RTF; plain boxes copy only a non-empty selection as Unicode
	''' text; other controls are ignored.
	''' </summary>
	Friend Sub mmuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuEditCopy.Click
		Select Case NameWithoutIndex(ActiveControl.Name)
			Case "rtfVok_1", "rtfVok_2", "rtfAdd_1", "rtfAdd_2"
				With CType(ActiveControl, RichTextBox)
					Clipboard.SetText(.SelectedRtf, TextDataFormat.Rtf)
				End With
			Case "txtVokSep_1", "txtVokSep_2", "txtAddSep_1", "txtAddSep_2", "txtMed_1", "txtMed_2", "txtSearch", "txtReplace"
				With CType(ActiveControl, TextBox)
					If Not String.IsNullOrEmpty(.SelectedText) Then Clipboard.SetText(.SelectedText, TextDataFormat.UnicodeText)
				End With
			Case Else
		End Select
	End Sub
	
	''' <summary>
	''' Cut works like copy, then clears the selection and lets CutOrPastePerformed refresh the
	''' entry.
	''' </summary>
	Friend Sub mmuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuEditCut.Click
		Select Case NameWithoutIndex(ActiveControl.Name)
			Case "rtfVok_1", "rtfVok_2", "rtfAdd_1", "rtfAdd_2"
				Dim rtf As RichTextBox = CType(ActiveControl, RichTextBox)
				With rtf
					Clipboard.SetText(.SelectedRtf, TextDataFormat.Rtf)
					.SelectedRtf = ""
					CutOrPastePerformed(rtf)
				End With
			Case "txtVokSep_1", "txtVokSep_2", "txtAddSep_1", "txtAddSep_2", "txtMed_1", "txtMed_2", "txtSearch", "txtReplace"
				Dim txt As TextBox = CType(ActiveControl, TextBox)
				With txt
					If Not String.IsNullOrEmpty(.SelectedText) Then Clipboard.SetText(.SelectedText, TextDataFormat.UnicodeText)
					.SelectedText = ""
					CutOrPastePerformed(txt)
				End With
			Case Else
		End Select
	End Sub
	
	''' <summary>
	''' Rich boxes prefer RTF, then Unicode, then ANSI text. Plain boxes prefer Unicode, then ANSI,
	''' and RTF-only content goes through the hidden rtfPaste box so only its plain text is
	''' inserted.
	''' </summary>
	Friend Sub mmuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuEditPaste.Click
		Select Case NameWithoutIndex(ActiveControl.Name)
			Case "rtfVok_1", "rtfVok_2", "rtfAdd_1", "rtfAdd_2"
				Dim rtf As RichTextBox = CType(ActiveControl, RichTextBox)
				With rtf
					If Clipboard.ContainsText(TextDataFormat.Rtf) Then
						.SelectedRtf = Clipboard.GetText(TextDataFormat.Rtf)
					ElseIf Clipboard.ContainsText(TextDataFormat.UnicodeText) Then 
						.SelectedText = Clipboard.GetText(TextDataFormat.UnicodeText)
					ElseIf Clipboard.ContainsText(TextDataFormat.Text) Then 
						.SelectedText = Clipboard.GetText(TextDataFormat.Text)
					End If
					CutOrPastePerformed(rtf)
				End With
			Case "txtVokSep_1", "txtVokSep_2", "txtAddSep_1", "txtAddSep_2", "txtMed_1", "txtMed_2", "txtSearch", "txtReplace"
				Dim txt As TextBox = CType(ActiveControl, TextBox)
				With txt
					If Clipboard.ContainsText(TextDataFormat.UnicodeText) Then
						.SelectedText = Clipboard.GetText(TextDataFormat.UnicodeText)
					ElseIf Clipboard.ContainsText(TextDataFormat.Text) Then 
						.SelectedText = Clipboard.GetText(TextDataFormat.Text)
					ElseIf Clipboard.ContainsText(TextDataFormat.Rtf) Then 
						rtfPaste.Rtf = Clipboard.GetText(TextDataFormat.Rtf)
						.SelectedText = rtfPaste.Text
					End If
					CutOrPastePerformed(txt)
				End With
			Case Else
		End Select
	End Sub
	
	''' <summary>
	''' Differs from normal paste only for rich boxes: RTF goes through rtfPaste, so only plain text
	''' arrives and formatting is dropped.
	''' </summary>
	Friend Sub mmuEditPasteNoFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuEditPasteNoFormat.Click
		Select Case NameWithoutIndex(ActiveControl.Name)
			Case "rtfVok_1", "rtfVok_2", "rtfAdd_1", "rtfAdd_2"
				Dim rtf As RichTextBox = CType(ActiveControl, RichTextBox)
				With rtf
					If Clipboard.ContainsText(TextDataFormat.Rtf) Then
						rtfPaste.Rtf = Clipboard.GetText(TextDataFormat.Rtf)
						.SelectedText = rtfPaste.Text
					ElseIf Clipboard.ContainsText(TextDataFormat.UnicodeText) Then 
						.SelectedText = Clipboard.GetText(TextDataFormat.UnicodeText)
					ElseIf Clipboard.ContainsText(TextDataFormat.Text) Then 
						.SelectedText = Clipboard.GetText(TextDataFormat.Text)
					End If
					CutOrPastePerformed(rtf)
				End With
			Case "txtVokSep_1", "txtVokSep_2", "txtAddSep_1", "txtAddSep_2", "txtMed_1", "txtMed_2", "txtSearch", "txtReplace"
				Dim txt As TextBox = CType(ActiveControl, TextBox)
				With txt
					If Clipboard.ContainsText(TextDataFormat.UnicodeText) Then
						.SelectedText = Clipboard.GetText(TextDataFormat.UnicodeText)
					ElseIf Clipboard.ContainsText(TextDataFormat.Text) Then 
						.SelectedText = Clipboard.GetText(TextDataFormat.Text)
					ElseIf Clipboard.ContainsText(TextDataFormat.Rtf) Then 
						rtfPaste.Rtf = Clipboard.GetText(TextDataFormat.Rtf)
						.SelectedText = rtfPaste.Text
					End If
					CutOrPastePerformed(txt)
				End With
			Case Else
		End Select
	End Sub
	
	''' <summary>
	''' Reruns the key handler for the vocabulary or additional-text box of the part that owns the
	''' control, as typing would.
	''' </summary>
	Private Sub CutOrPastePerformed(ByVal rtf As RichTextBox)
		Select Case NameWithoutIndex(rtf.Name)
			Case "rtfVok_1", "rtfVok_2"
				RtfVokKeyPressOrUp(PartOfControl(rtf), rtf)
			Case "rtfAdd_1", "rtfAdd_2"
				RtfAddKeyPressOrUp(PartOfControl(rtf), rtf)
			Case Else
		End Select
	End Sub
	
	Private Sub CutOrPastePerformed(ByVal txt As TextBox)
		Select Case NameWithoutIndex(txt.Name)
			Case "txtVokSep_1", "txtVokSep_2", "txtAddSep_1", "txtAddSep_2", "txtMed_1", "txtMed_2", "txtSearch", "txtReplace"
			Case Else
		End Select
	End Sub
	
	''' <summary>
	''' After a confirmed filter dialog, filtering is switched on and user ordering off before the
	''' rebuild.
	''' </summary>
	Friend Sub mmuFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuFilter.Click
		FocusSetAway
		
		OptionsGet
		
		CreateFrmFilterModal()
		If gfrmFilterModal.CallShow(frmFilter.menuClient.DBEdit, False, False) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		gVFUserOpt.mblnApplyFilter = True
		gVFUserOpt.mblnEditSortByUserOrder = False
		
		ActivateForm
	End Sub
	
	Friend Sub mmuFontMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuFontMap_1.Click
		' The font map index comes from the menu item's name, read by IndexOfName.
		Dim shtIMmu As Short = IndexOfName((CType(sender, System.Windows.Forms.ToolStripMenuItem)).Name)
		gFontMap.Show(shtIMmu, frmMedShow)
		mblnShowingFontMap = True
	End Sub
	
	Friend Sub mmuOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuOK.Click
		CloseForm(True, True)
	End Sub
	
	''' <summary>
	''' The sort string chosen in frmSort replaces the user's setting and user ordering is switched
	''' off; the tooltip is updated before the rebuild.
	''' </summary>
	Friend Sub mmuSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuSort.Click
		FocusSetAway
		
		gVF.CalcVocIDMax(gResults)
		
		OptionsGet
		
		gVFUserOpt.mstrSetSort = frmSort.FormResult(gVFUserOpt.mstrSetSort, gVF.mstrSetSort, gVF.mstrAllowSort, Nothing, False)
		gVFUserOpt.mblnEditSortByUserOrder = False
		
		SetCmdSortToolTip
		ActivateForm
		
		MousePointerDefault
	End Sub
	
	Friend Sub SetCmdSortToolTip()
		Dim srt As New clsSort
		
		' The tooltip text is built from the caption of the current user sort string.
		ToolTip1.SetToolTip(cmdSort, Tx(Ty("Aktuelle Sortierung: ~1§00708§"), srt.Caption(False, gVFUserOpt.mstrSetSort, gVF)))
	End Sub
	
	Friend Sub mmuStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuStyle_0.Click
		' The index from the item name is clamped to cboStyle's range; selecting it fires
		' cboStyle_SelectedIndexChanged, which applies the style.
		Dim intStyle As Integer = IndexOfName((CType(sender, System.Windows.Forms.ToolStripMenuItem)).Name)
		SetCbo(cboStyle, MinMaxInt(intStyle, 0, cboStyle.Items.Count - 1))
	End Sub
	
	''' <summary>
	''' The file is saved before the style editor opens, so the editor works on saved data;
	''' ActivateForm then rebuilds the style combos and menu from the possibly changed styles.
	''' </summary>
	Friend Sub mmuStyleEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuStyleEdit.Click
		FocusSetAway
		
		gVF.CalcVocIDMax(gResults)
		
		OptionsGet
		
		ResetVirtualDgvs()
		
		gAct.SaveVF(gVF, gUser, False)
		
		frmFrame.StylePrepare
		' The third argument is True only when the file has user styles.
		frmStyle.CallShow(gVF.StysCommon, gVF.StysUser, (Not gVF.StysUser Is Nothing))
		ActivateForm
		
	End Sub
	
	''' <summary>
	''' Uses the same save-before-open order as the style editor, then shows the tables form.
	''' </summary>
	Friend Sub mmuTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuTables.Click
		FocusSetAway
		
		gVF.CalcVocIDMax(gResults)
		
		OptionsGet
		
		ResetVirtualDgvs()
		
		gAct.SaveVF(gVF, gUser, False)
		
		gfrmFrame.ShowWithCmdGen(frmDBTables, genuForm.DBTables)
		ActivateForm
	End Sub
	
	''' <summary>
	''' Shows the view form without saving the file first.
	''' </summary>
	Friend Sub mmuView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuView.Click
		FocusSetAway
		
		gVF.CalcVocIDMax(gResults)
		
		OptionsGet
		
		gfrmFrame.ShowWithCmdGen(frmDBView, genuForm.DBView)
		ActivateForm
		MousePointerDefault
	End Sub
	
	
	Friend Sub mmuZInsertEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZInsertEntry.Click
	End Sub
	
	Friend Sub mmuZReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZReplace.Click
	End Sub
	
	Friend Sub mmuZWav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZWav.Click
	End Sub
	
	Friend Sub mmuZFreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZFreq.Click
	End Sub
	
	Friend Sub mmuZKeyInfoRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZKeyInfoRead.Click
	End Sub
End Class
