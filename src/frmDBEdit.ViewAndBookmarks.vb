' Drives the vocabulary edit form's two preview pictures, bookmark navigation and toggling, menu
' forwarding, tab switching and page layout, special-character insertion and the category combo
' boxes. Paired controls share one handler each and find their slot through
' modCommonControl.IndexOfName, which then indexes the parallel arrays such as mVPView, picView,
' vsbView and cboCatEntry. Bookmarks are stored per vocabulary ID in gResults.bytBook; on the
' table page, grid rows are mapped to IDs through mSelection, and the User_Book cell is repainted
' after a change. Category selections are packed to the front, written to
' gVFUserOpt.mstrSetEditCat as "{table.[field]}" groups and read back by CboCatFieldSet.
' mblnInitializeDone keeps handlers idle until setup is finished, and the mblnChangingCbo* flags
' keep the combo handlers quiet while the code changes selections itself.
Option Strict Off
Option Explicit On

Partial Friend Class frmDBEdit
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Forwards the move to the view object at the sender's index and passes the same insets that
	''' PicView_Paint uses.
	''' </summary>
	Private Sub PicView_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picView_1.MouseMove, picView_2.MouseMove
		Dim vntIndex As Integer
		Dim vpicIView As PictureBox

		vpicIView = sender
		' The index taken from the control's name is the one the other handlers use for mVPView,
		' picView and vsbView, so both pictures share this code.
		vntIndex = modCommonControl.IndexOfName(vpicIView.Name)
		mVPView(vntIndex).Pic_MouseMove(vpicIView, e, mintInsetX_Px, mintInsetY_Px, False, False)
	End Sub

	Private Sub PicView_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picView_1.Paint, picView_2.Paint
		Dim vntIndex As Integer
		Dim vpicIView As PictureBox

		vpicIView = sender
		vntIndex = modCommonControl.IndexOfName(vpicIView.Name)
		With mVPView(vntIndex)
			' A view that reports AllowsPaint = False is left undrawn; otherwise it is drawn with
			' the scroll bar of the same index.
			If .AllowsPaint Then
				mVPView(vntIndex).Paint(genuCT.QU, False, e.Graphics, vsbView(vntIndex), 0, 0, mintInsetX_Px, mintInsetY_Px, 1, vpicIView.ClientRectangle.Height, True, "", "", False, False, False, False, True, 1, vpicIView.BackColor, Nothing, -1, 1, 1, Nothing)
			End If
		End With
	End Sub

	Private Sub VsbView_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbView_1.ValueChanged, vsbView_2.ValueChanged
		Dim vntIndex As Integer
		Dim vvsbIView As VScrollBar

		' Scroll bar values set during initialization would otherwise trigger repaints of views
		' that are not ready yet.
		If Not mblnInitializeDone Then Exit Sub
		vvsbIView = sender
		vntIndex = modCommonControl.IndexOfName(vvsbIView.Name)
		' Invalidate only queues a repaint; the drawing itself happens in PicView_Paint.
		picView(vntIndex).Invalidate()
	End Sub

	''' <summary>
	''' Searches forward from the current row, wrapping past the last row to row 0, for a row whose
	''' User_Book value converts to True. The start row itself is never tested: with 5 rows, start
	''' row 3 and a bookmark only on row 1, rows 4, 0 and 1 are checked and row 1 is shown. With no
	''' bookmark found, the loop returns to row 3, shows a message and stays there.
	''' </summary>
	Friend Sub mmuBookNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuBookNext.Click
		Dim vintV As Integer
		Dim vintC As Integer
		Dim vintVoc As Integer

		If dgvVoc.RowCount = 0 Then Exit Sub
		' Takes focus off the entry page's editors before the displayed record changes.
		If tabEdit.SelectedTab Is tpgEntry Then FocusSetAway()
		Try
			' With no current cell, the search starts as if row 0 were current, so row 1 is the
			' first row tested.
			If dgvVoc.CurrentCell Is Nothing Then
				vintV = 0
				vintC = 0
			Else
				vintV = dgvVoc.CurrentCell.RowIndex
				vintC = dgvVoc.CurrentCell.ColumnIndex
			End If
			vintVoc = vintV
			Do
				' Wraps to the first row. With a single row, the next candidate equals the start
				' row at once, so only the message is shown.
				If vintVoc + 1 >= dgvVoc.RowCount Then
					vintVoc = 0
				Else
					vintVoc = vintVoc + 1
				End If
				If vintVoc = vintV Then
					MsgBox(Ty("Es konnte kein weiterer Eintrag mit Lesezeichen gefunden werden!§00754§"))
					Exit Do
				End If
			Loop While Not ObjBln(dgvVoc.Rows(vintVoc).Cells("User_Book").Value, False, False)

			' Whether a bookmark was found or the search gave up on the start row, that row
			' becomes current and is redisplayed.
			CurVocPos = vintVoc
			ShowCurVoc(False, Nothing, 0)
		Catch vexErr As Exception

		End Try
	End Sub

	''' <summary>
	''' Mirror of mmuBookNext_Click: searches backward and wraps from row 0 to the last row.
	''' </summary>
	Friend Sub mmuBookPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuBookPrev.Click
		Dim vintV As Integer
		Dim vintC As Integer
		Dim vintVoc As Integer

		If dgvVoc.RowCount = 0 Then Exit Sub
		If tabEdit.SelectedTab Is tpgEntry Then FocusSetAway()
		Try
			If dgvVoc.CurrentCell Is Nothing Then
				' With no current cell, the search starts as if the last row were current, so the
				' second-last row is tested first.
				vintV = dgvVoc.RowCount - 1
				vintC = 0
			Else
				vintV = dgvVoc.CurrentCell.RowIndex
				vintC = dgvVoc.CurrentCell.ColumnIndex
			End If
			vintVoc = vintV
			Do
				If vintVoc <= 0 Then
					vintVoc = dgvVoc.RowCount - 1
				Else
					vintVoc = vintVoc - 1
				End If
				If vintVoc = vintV Then
					MsgBox(Ty("Es konnte kein weiterer Eintrag mit Lesezeichen gefunden werden!§00755§"))
					Exit Do
				End If
			Loop While Not ObjBln(dgvVoc.Rows(vintVoc).Cells("User_Book").Value, False, False)

			CurVocPos = vintVoc
			ShowCurVoc(False, Nothing, 0)
		Catch vexErr As Exception

		End Try
	End Sub

	Friend Sub mmuBookClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuBookClear.Click
		SetBooksOfSelectedVocs(False)
	End Sub

	Friend Sub mmuBookSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuBookSet.Click
		SetBooksOfSelectedVocs(True)
	End Sub

	''' <summary>
	''' Off the table page, only the record whose ID the frame holds in BookVocID is changed. Row -1
	''' means no grid cell is repainted, and True marks it as the current record.
	''' </summary>
	Private Sub SetBooksOfSelectedVocs(ByVal vblnValue As Boolean)
		If Not (tabEdit.SelectedTab Is tpgTable) Then
			SetBookOfVocID(modForms.gfrmFrame.BookVocID, vblnValue, -1, True)
			Exit Sub
		End If

		Dim vblnErr As Boolean
		Dim vobjCell As DataGridViewCell
		Dim vintI As Integer
		Dim vintRow As Integer
		Dim vcolSelectedCells As DataGridViewSelectedCellCollection

		' Every selected cell is handled, so a row with several selected cells is set repeatedly.
		' After the first call, SetBookOfVocID sees an unchanged value and returns early.
		vcolSelectedCells = dgvVoc.SelectedCells
		If vcolSelectedCells Is Nothing Then
			Exit Sub
		ElseIf vcolSelectedCells.Count <= 0 Then
			Exit Sub
		End If

		vblnErr = False
		' The current row is used to flag which updated record is the current one, so the frame's
		' BookVocID follows only that record.
		vintI = dgvVoc.CurrentCell.RowIndex
		For Each vobjCell In vcolSelectedCells
			vintRow = vobjCell.RowIndex
			' Grid row r maps to mSelection.mintVocID(r + 1). Rows outside 0..Count-1 cause a
			' single error sound for the whole selection, no matter how many such cells there are.
			If (vintRow >= 0 And vintRow < mSelection.Count) Then
				SetBookOfVocID(mSelection.mintVocID(vintRow + 1), vblnValue, vintRow, vintRow = vintI)
			ElseIf Not vblnErr Then
				clsAudio.PlayErrorSound()
				vblnErr = True
			End If
		Next vobjCell
	End Sub

	''' <summary>
	''' Stores 1 or 0 in gResults.bytBook for a valid ID from 1 to gVF.mintVocIDMax. An out-of-range
	''' ID only plays the error sound. An unchanged value returns before any frame or grid update.
	''' </summary>
	Private Sub SetBookOfVocID(ByVal vintVocID As Integer, ByVal vblnValue As Boolean, ByVal vintRow As Integer, ByVal vblnIsCurRow As Boolean)
		Dim vbytOld As Byte
		Dim vbytNew As Byte

		If vintVocID <= 0 Or vintVocID > gVF.mintVocIDMax Then
			clsAudio.PlayErrorSound()
			Exit Sub
		End If

		vbytOld = gResults.bytBook(vintVocID)
		vbytNew = IIfByt(vblnValue, 1, 0)
		If vbytOld = vbytNew Then Exit Sub
		gResults.bytBook(vintVocID) = vbytNew
		' Only the current record updates the frame's BookVocID, and only while the frame's
		' cmdBook button is visible.
		If vblnIsCurRow Then
			If gfrmFrame.cmdBook.Visible Then
				gfrmFrame.BookVocID = vintVocID
			End If
		End If
		If vintRow >= 0 Then
			' The grid is repainted only when a row was given and the User_Book column exists in
			' the grid.
			If Not dgvVoc.Columns("User_Book") Is Nothing Then
				dgvVoc.InvalidateCell(dgvVoc.Rows(vintRow).Cells("User_Book"))
			End If
		End If
	End Sub

	''' <summary>
	''' Each of these menu items works only on the entry page and forwards to the handler of the
	''' matching command button, passing that button as the sender.
	''' </summary>
	Friend Sub mmuEditAddEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditAddEntry.Click
		If Not (tabEdit.SelectedTab Is tpgEntry) Then Exit Sub

		cmdAddEntry_Click(cmdAddEntry, New System.EventArgs)
	End Sub

	Friend Sub mmuEditAddGap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditAddGap.Click
		If Not (tabEdit.SelectedTab Is tpgEntry) Then Exit Sub

		cmdAddGap_Click(cmdAddGap, New System.EventArgs)
	End Sub

	Friend Sub mmuEditAddLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditAddLine.Click
		If Not (tabEdit.SelectedTab Is tpgEntry) Then Exit Sub

		cmdAddLine_Click(cmdAddLine, New System.EventArgs)
	End Sub

	Friend Sub mmuEditDeleteEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditDeleteEntry.Click
		If Not (tabEdit.SelectedTab Is tpgEntry) Then Exit Sub

		cmdDeleteEntry_Click(cmdDeleteEntry, New System.EventArgs)
	End Sub

	Friend Sub mmuEditRemoveGap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditRemoveGap.Click
		If Not (tabEdit.SelectedTab Is tpgEntry) Then Exit Sub

		cmdRemoveGap_Click(cmdRemoveGap, New System.EventArgs)
	End Sub

	Friend Sub mmuEditRemoveLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditRemoveLine.Click
		If Not (tabEdit.SelectedTab Is tpgEntry) Then Exit Sub

		cmdRemoveLine_Click(cmdRemoveLine, New System.EventArgs)
	End Sub

	''' <summary>
	''' Help and info menu items forward to the frame's handlers, passing the frame's own menu item
	''' as the sender.
	''' </summary>
	Friend Sub mmuHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuHelpContents.Click
		gfrmFrame.mmuHelpContents_Click(gfrmFrame.mmuHelpContents, New System.EventArgs)
	End Sub

	Friend Sub mmuHelpContext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuHelpContext.Click
		gfrmFrame.mmuHelpContext_Click(gfrmFrame.mmuHelpContext, New System.EventArgs)
	End Sub

	Friend Sub mmuHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuHelpIndex.Click
		gfrmFrame.mmuHelpIndex_Click(gfrmFrame.mmuHelpIndex, New System.EventArgs)
	End Sub

	Friend Sub mmuInfoAbbrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuInfoAbbrev.Click
		gfrmFrame.mmuInfoAbbrev_Click(gfrmFrame.mmuInfoAbbrev, New System.EventArgs)
	End Sub

	Friend Sub mmuInfoFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuInfoFile.Click
		gfrmFrame.mmuInfoFile_Click(gfrmFrame.mmuInfoFile, New System.EventArgs)
	End Sub

	Friend Sub mmuInfoMusic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuInfoMusic.Click
		gfrmFrame.mmuInfoMusic_Click(gfrmFrame.mmuInfoMusic, New System.EventArgs)
	End Sub

	Friend Sub mmuTwins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuTwins.Click
		' Recomputes the highest vocabulary ID and resizes the results to it before the options
		' are read and everything is saved. The twins form is opened only after the save.
		FocusSetAway()
		gVF.CalcVocIDMax(gResults)
		gResults.ReDimResult(gVF.mintVocIDMax)
		OptionsGet()
		gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
		gfrmFrame.ShowWithCmdGen(My.Forms.frmDBTwins, genuForm.DBTwins)
		ActivateForm()
		MousePointerDefault()
	End Sub

	Private Sub picSpecialChar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSpecialChar.MouseDown
		Dim vchrIChar As Char
		Dim vintIChar As Integer

		' The character under the click is returned, and Chr(0) means none; InsertSpecialChar
		' ignores that value.
		vchrIChar = mSpecialChar.CharOfMouseDown(picSpecialChar, e, vintIChar)
		InsertSpecialChar(vchrIChar)
	End Sub

	Private Sub picSpecialChar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSpecialChar.Paint
		mSpecialChar.Paint(e.Graphics, picSpecialChar, gVF.Stys)
	End Sub

	Private Sub tabEdit_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tabEdit.DrawItem
	End Sub

	''' <summary>
	''' Leaving the entry page clears the frame's BookVocID and CorrectVocID. This runs before the
	''' visibility check, so it also happens while the form is hidden.
	''' </summary>
	Private Sub tabEdit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabEdit.SelectedIndexChanged
		Dim vblnTable As Boolean
		Dim vintCurVocID As Integer

		If Not mblnInitializeDone Then Exit Sub

		vblnTable = (tabEdit.SelectedTab Is tpgTable) And Not mblnChangingTabEdit
		If Not (tabEdit.SelectedTab Is tpgEntry) Then
			gfrmFrame.BookVocID = 0
			gfrmFrame.CorrectVocID = 0
		End If
		If Not Me.Visible Then Exit Sub

		Try
			If tabEdit.SelectedTab Is tpgEntry Then
				' A record still being entered blocks the switch: a message is shown and the tab
				' control is set back to tab 0.
				If CurVocIsInEditMode Then
					MsgBox(Ty("Sie können nicht zur Eingabe wechseln, während Sie einen neuen Datensatz eingeben!§00756§"), MsgBoxStyle.Exclamation, Ty("Vokabeln eingeben§00757§"))
					SetTab(tabEdit, 0)
					Exit Try
				End If
				CboCatFieldEvaluate()
				SetVsbNumMinMaxLarge()
				If mintCurVocID > 0 Then CurVocID = mintCurVocID
				ShowCurVoc(False, Nothing, 0)
				DisplaySizeToTxt()
				mSpecialChar.Initialize(picSpecialChar, gVF)
				picSpecialChar.Visible = Not mSpecialChar.Empty
			End If
			If tabEdit.SelectedTab Is tpgTable Then
				' While a new record is in edit mode, the grid is only moved to its last row and
				' the column refresh is skipped.
				If CurVocIsInEditMode Then
					DgvMoveLast(dgvVoc)
					Exit Try
				End If
				' The current ID is captured before RefreshDgvVocCols and set again afterwards, so
				' the same record stays current after the columns are rebuilt.
				vintCurVocID = CurVocID
				RefreshDgvVocCols()
				If vintCurVocID > 0 Then CurVocID = vintCurVocID
			End If
		Catch vexErr As Exception
			ErrorMsg(genuErrorLevel.OnlyForDeveloper, vexErr, "", "")
		End Try

		' These lines sit after the Try block, so menus and the view button match the page even
		' when Exit Try or an error ends the block early.
		mmuSelStyle.Enabled = tabEdit.SelectedTab Is tpgEntry
		mmuEditTable.Visible = tabEdit.SelectedTab Is tpgTable
		mmuEditEntry.Visible = tabEdit.SelectedTab Is tpgEntry

		cmdView.Visible = (tabEdit.SelectedTab Is tpgTable)
		gHelp.SetTopic(Me)
	End Sub

	''' <summary>
	''' Applies one shared font to the separator text boxes of both style rows, sized from the first
	''' style's size.
	''' </summary>
	Private Sub DisplaySizeToTxt()
		Dim vstyVokAD As Font
		Dim vintSty As Integer
		Dim vintI As Integer
		Dim vsngDisplaySize As Single

		' Size = factor × style 0 size × 0.9, clamped to 6..48 points. With factor 1 and size 12
		' this gives 10.8; with factor 5 it gives 54, which is clamped to 48.
		vsngDisplaySize = MinMaxSng(msngDisplaySizeFac * gVF.Stys.mSty(0).msngSize * 0.9, 6, 48)

		vstyVokAD = NewSecureFont(txtVokSep(1, 1).Font.Name, vsngDisplaySize, txtVokSep(1, 1).Font.Style, GraphicsUnit.Point, txtVokSep(1, 1).Font.GdiCharSet)
		For vintSty = 1 To 2
			For vintI = 1 To mintMVokControl(1)
				txtVokSep(vintSty, vintI).Font = vstyVokAD
			Next vintI
			For vintI = 1 To mintMAddControl(1)
				txtAddSep(vintSty, vintI).Font = vstyVokAD
			Next vintI
		Next vintSty
	End Sub

	''' <summary>
	''' Arranges the table page: the up to three edit grids share a top band, and dgvVoc fills the
	''' space below them.
	''' </summary>
	Private Sub tpgTable_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles tpgTable.Layout
		Dim vintI As Integer
		Dim vintH As Integer
		Dim vintN3 As Integer
		Dim vintN As Integer
		Dim vintBottom As Integer

		If ExitLayout Then Exit Sub
		If Not LayoutAffectsControl(e, tpgTable) Then Exit Sub

		For vintI = 1 To 3
			' The grid height grows with the page: (height − 40) / 373 × 97. A page of 413 gives
			' 97, and a page of 786 gives 194.
			dgvEdit(vintI).SetBounds(dgvEdit(vintI).Left, Pix(36), dgvEdit(vintI).Width, ((tpgTable.Height - Pix(40)) / Pix(373)) * Pix(97))
		Next vintI
		' With dgvEdit(1) hidden, dgvVoc starts at that grid's top instead of below it.
		If dgvEdit(1).Visible Then
			vintH = tpgTable.Height - (dgvEdit(1).Top + dgvEdit(1).Height + Pix(8)) - Pix(8)
			dgvVoc.SetBounds(Pix(8), dgvEdit(1).Top + dgvEdit(1).Height + Pix(8), tpgTable.Width - Pix(16), vintH)
		Else
			vintBottom = dgvEdit(1).Top
			dgvVoc.SetBounds(Pix(8), vintBottom, tpgTable.Width - Pix(16), tpgTable.Height - Pix(8) - vintBottom)
		End If
		' vintN3 ends as the highest visible grid index, not as a count. The grids from 1 to
		' vintN3 split dgvVoc's width with 8 px gaps.
		vintN3 = 0
		For vintN = 1 To 3
			If dgvEdit(vintN).Visible Then vintN3 = vintN
		Next vintN
		If vintN3 > 0 Then
			For vintN = 1 To vintN3
				' Example: a width of 600 and vintN3 = 3 give (600 − 16) / 3 ≈ 195 each, at lefts
				' L, L+203 and L+406. Each category combo is aligned with its grid.
				dgvEdit(vintN).Width = (dgvVoc.Width - Pix(8) * (vintN3 - 1)) / vintN3
				dgvEdit(vintN).Left = dgvEdit(1).Left + (dgvEdit(vintN).Width + Pix(8)) * (vintN - 1)
				cboCatTable(vintN).Left = dgvEdit(vintN).Left
			Next vintN
			' The combo after the last visible grid is right-aligned with dgvVoc.
			If vintN3 < 3 Then
				cboCatTable(vintN3 + 1).Left = dgvVoc.Left + dgvVoc.Width - cboCatTable(vintN3 + 1).Width
			End If
		End If

		' The category and column refresh runs only once the virtual grid exists, and the current
		' record is then restored.
		If Not mVirtualDgvVoc Is Nothing Then
			CboCatTableEvaluate()
			RefreshDgvVocCols()
			If mintCurVocID > 0 Then CurVocID = mintCurVocID
		End If
	End Sub

	''' <summary>
	''' Lays out the entry page from right to left. vsbNum sits at the right edge, cmdNext to its
	''' left, cmdPrev overlaps it by 1 px, and lblNum sits 7 px further left.
	''' </summary>
	Private Sub tpgEntry_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles tpgEntry.Layout
		Dim vintLeftComboSpecialCharStart As Integer

		If ExitLayout Then Exit Sub
		If Not LayoutAffectsControl(e, tpgEntry) Then Exit Sub

		vsbNum.SetBounds(tpgEntry.Width - vsbNum.Width, Pix(0), vsbNum.Width, tpgEntry.Height - Pix(1))
		lblShpBorders.SetBounds(lblShpBorders.Left, lblShpBorders.Top, vsbNum.Left - lblShpBorders.Left, tpgEntry.Height - Pix(1))
		lblShpVis.SetBounds(lblShpVis.Left, lblShpVis.Top, lblShpBorders.Left + Pix(1), tpgEntry.Height - Pix(1))
		cmdNext.SetBounds(vsbNum.Left - f3dEdit.Left - Pix(5) - cmdNext.Width, cmdNext.Top, 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		cmdPrev.SetBounds(cmdNext.Left - cmdPrev.Width + Pix(1), cmdPrev.Top, 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		lblNum.SetBounds(cmdPrev.Left - lblNum.Width - Pix(7), lblNum.Top, 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		vintLeftComboSpecialCharStart = cboStyle.Left + cboStyle.Width + Pix(7)
		' The special-character strip fills the gap between cboStyle and lblNum and is kept at
		' least 1 px wide.
		picSpecialChar.SetBounds(vintLeftComboSpecialCharStart, picSpecialChar.Top, MaxInt(lblNum.Left - vintLeftComboSpecialCharStart - Pix(1), Pix(1)), picSpecialChar.Height)
		' The strip is set up again after resizing because its width changed, and it is hidden
		' when it holds no characters.
		mSpecialChar.Initialize(picSpecialChar, gVF)
		picSpecialChar.Visible = Not mSpecialChar.Empty
		cmdShow_Click(cmdShow, New System.EventArgs)
	End Sub

	''' <summary>
	''' Inserts the character into the focused entry's selection, using the style from cboStyle
	''' after ValidStyInd.
	''' </summary>
	Private Sub InsertSpecialChar(ByVal vchrIChar As Char)
		Dim vobjCurEntry As clsCurEntry

		If vchrIChar = Chr(0) Then Exit Sub
		vobjCurEntry = clsCurEntry.mFocEntry
		' An error sound is played when no entry has focus or the focused entry has no current
		' line.
		If vobjCurEntry Is Nothing Then
			clsAudio.PlayErrorSound()
			Exit Sub
		ElseIf vobjCurEntry.Focus.CurLin Is Nothing Then
			clsAudio.PlayErrorSound()
			Exit Sub
		End If

		vobjCurEntry.ReplaceSelectedText(vchrIChar, gVF.Stys.ValidStyInd(cboStyle.SelectedIndex))
		' The matching key handler is run afterwards, so an inserted character is processed like a
		' typed one.
		Select Case vobjCurEntry.Focus.Type
			Case clsCurFocus.menuType.Vok
				RtfVokKeyPressOrUp(vobjCurEntry.Part, vobjCurEntry.FocusedRtf)
			Case clsCurFocus.menuType.Add
				RtfAddKeyPressOrUp(vobjCurEntry.Part, vobjCurEntry.FocusedRtf)
		End Select
	End Sub

	''' <summary>
	''' Packs the chosen category fields to the front, saves them to the user options and fills each
	''' entry combo with the values of its field.
	''' </summary>
	Private Sub CboCatFieldEvaluate()
		Dim vcolCol As System.Data.DataColumn
		Dim vdrnTable As DataRow
		Dim vintI As Integer
		Dim vintN As Integer
		Dim vstrTab As String
		Dim vintFT As genuFT
		Dim vstrTable As String
		Dim vstrField As String
		Dim vintIEntry As Integer
		Dim vstrSetCat As String

		vintN = 0
		For vintI = 1 To mintMTabControl
			' Index 0 means no field. Selections are moved up, so [none, A, none, B] becomes [A,
			' B, none, none] with vintN = 2. The flag keeps CboCatField_SelectedIndexChanged from
			' running again during the move.
			If cboCatField(vintI).SelectedIndex > 0 Then
				vintN = vintN + 1
				If vintN < vintI Then
					mblnChangingCboCatField = True
					SetCbo(cboCatField(vintN), cboCatField(vintI).SelectedIndex)
					mblnChangingCboCatField = False
				End If
			End If
		Next vintI
		For vintI = vintN + 1 To mintMTabControl
			SetCbo(cboCatField(vintI), 0)
		Next vintI

		' Field combos are shown up to mintNTabControl, and entry combos only for slots that also
		' hold a field.
		For vintI = 1 To mintMTabControl
			cboCatField(vintI).Visible = vintI <= mintNTabControl
			cboCatEntry(vintI).Visible = (vintI <= vintN) And (vintI <= mintNTabControl)
		Next vintI

		'Options setzen
		vstrSetCat = ""
		' The table part is the field name when Voc has an ID-reference column for it, otherwise
		' "Voc". For example, a plain column Level gives "{Voc.[Level]}".
		For vintI = 1 To mintMTabControl
			If cboCatField(vintI).SelectedIndex > 0 Then
				vstrTab = "Voc"
				If gVF.VocColumnExists(clsVF.IDRefColumn(cboCatField(vintI).Text)) Then
					vstrTab = cboCatField(vintI).Text
				End If
				vstrTable = vstrTab & ".[" & cboCatField(vintI).Text & "]"
				vstrSetCat = vstrSetCat & "{" & vstrTable & "}"
			End If
		Next vintI
		gVFUserOpt.mstrSetEditCat = vstrSetCat

		'ComboBoxes definieren
		For vintI = 1 To mintMTabControl
			meintCboCatFieldType(vintI) = genuFT.Unknown
			mCatEntryRef(vintI) = Nothing
			mblnChangingCboCatEntry = True
			cboCatEntry(vintI).Items.Clear()
			mblnChangingCboCatEntry = False
			For Each vcolCol In gVF.mdtabVoc.Columns
				vintFT = clsVF.GetFieldType(vcolCol)
				Select Case vintFT
					' Reference field: the list comes from the lookup table named like the field.
					' Rows that are DBNull in that column are skipped, and mCatEntryRef records
					' each row's ID against the list index it was given.
					Case genuFT.SelRef
						If vcolCol.ColumnName = clsVF.IDRefColumn(cboCatField(vintI).Text) Then
							vstrTable = cboCatField(vintI).Text
							vstrField = clsVF.IDColumn(vstrTable)
							mblnChangingCboCatEntry = True
							mCatEntryRef(vintI) = New clsCatEntryRef(gVF.mdset.Tables(vstrTable))
							For Each vdrnTable In gVF.mdset.Tables(vstrTable).Rows
								If IsDBNull(vdrnTable.Item(cboCatField(vintI).Text)) Then
								Else
									vintIEntry = cboCatEntry(vintI).Items.Add(vdrnTable.Item(vstrTable))
									mCatEntryRef(vintI).AddRef(ObjInt(vdrnTable.Item(vstrField), 0, 0), vintIEntry)
								End If
							Next vdrnTable
							vdrnTable = Nothing
							mblnChangingCboCatEntry = False
							meintCboCatFieldType(vintI) = vintFT
						End If
					' Attribute field: the list is filled from the lookup table's Alias column. No
					' ID map is built.
					Case genuFT.SelAttr
						If vcolCol.ColumnName = (cboCatField(vintI).Text) Then
							vstrTable = cboCatField(vintI).Text
							vstrField = clsVF.IDColumn(vstrTable)
							mblnChangingCboCatEntry = True
							For Each vdrnTable In gVF.mdset.Tables(vstrTable).Rows
								If IsDBNull(vdrnTable.Item(cboCatField(vintI).Text)) Then
								Else
									cboCatEntry(vintI).Items.Add(ObjStr(vdrnTable.Item("Alias"), "", ""))
								End If
							Next vdrnTable
							vdrnTable = Nothing
							mblnChangingCboCatEntry = False
							meintCboCatFieldType(vintI) = vintFT
						End If
					' Number and text fields record only their type and get no list.
					Case genuFT.SelNum, genuFT.SelText
						If vcolCol.ColumnName = cboCatField(vintI).Text Then
							meintCboCatFieldType(vintI) = vintFT
						End If
				End Select
			Next vcolCol
		Next vintI

	End Sub

	''' <summary>
	''' Restores the field combos from mstrSetEditCat. Each "{...}" group is reduced to the text
	''' inside [ ] and looked up in the next free slot.
	''' </summary>
	Private Sub CboCatFieldSet()
		'Options auswerten
		Dim vintNVok As Integer
		Dim vintOpen As Integer
		Dim vintClose As Integer
		Dim vintOpen_ As Integer
		Dim vintClose_ As Integer
		Dim vstrTemp As String
		Dim vstrSetCat As String
		Dim vintI As Integer
		Dim vintJ As Integer

		vstrSetCat = gVFUserOpt.mstrSetEditCat
		vintNVok = 0
		Do
			vintOpen = InStr(vstrSetCat, "{")
			vintClose = InStr(vstrSetCat, "}")
			' A group needs at least one character between its braces.
			If vintClose > vintOpen + 1 Then
				vstrTemp = Mid(vstrSetCat, vintOpen + 1, vintClose - vintOpen - 1)
				vintOpen_ = InStr(vstrTemp, "[")
				If vintOpen_ > 0 Then
					vintOpen_ = vintOpen_ + Len("[")
					vintClose_ = InStr(vintOpen_, vstrTemp, "]")
					If vintClose_ > 0 Then
						vstrTemp = Mid(vstrTemp, vintOpen_, vintClose_ - vintOpen_)
					End If
				End If
				' A match fills the slot and moves to the next one. A name not found leaves the
				' slot free for the next group, so unknown fields are dropped. For example,
				' "{Voc.[Level]}{Topic.[Topic]}" fills slots 1 and 2.
				For vintI = 0 To cboCatField(vintNVok + 1).Items.Count - 1
					If ObjStr(cboCatField(vintNVok + 1).Items.Item(vintI), "", "") = vstrTemp Then
						vintNVok = vintNVok + 1
						mblnChangingCboCatField = True
						SetCbo(cboCatField(vintNVok), vintI)
						mblnChangingCboCatField = False
						Exit For
					End If
				Next vintI
				vstrSetCat = Mid(vstrSetCat, vintClose + 1)
			End If
		Loop Until (vintClose = 0) Or (vintNVok >= mintMTabControl)
		If vintNVok < mintMTabControl Then
			For vintJ = vintNVok + 1 To mintMTabControl
				mblnChangingCboCatField = True
				SetCbo(cboCatField(vintJ), 0)
				mblnChangingCboCatField = False
			Next vintJ
		End If
	End Sub

	Private Sub CboCatField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCatField_1.SelectedIndexChanged
		' Ignored during setup and while code changes the selection. Otherwise the lists are
		' rebuilt and the record is shown again.
		If Not mblnInitializeDone Or mblnChangingCboCatField Then Exit Sub
		CboCatFieldEvaluate()
		ShowCurVoc(False, Nothing, 0)
	End Sub

	Private Sub CboCatEntry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCatEntry_1.Enter
		Dim vobjComboBox As ComboBox

		vobjComboBox = sender
		With vobjComboBox
			' Selects the whole text on entry, so typing replaces it.
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub

	Private Sub CboCatEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCatEntry_1.KeyPress
		Dim vobjComboBox As ComboBox
		Dim vintI As Integer

		vobjComboBox = sender
		vintI = modCommonControl.IndexOfName(vobjComboBox.Name)
		' Enter moves to the next entry combo when it is visible and enabled. Otherwise, or from
		' the last slot, it moves to the next record through cmdNext_Click, and e.Handled stops
		' the default key handling.
		If (e.KeyChar = ControlChars.Cr) And Me.Visible Then
			e.Handled = True
			FocusSetAway()
			If vintI < mintNTabControl Then
				With cboCatEntry(vintI + 1)
					If .Visible And .Enabled Then
						SecureSetFocus(cboCatEntry(vintI + 1))
					Else
						cmdNext_Click(cmdNext, New System.EventArgs)
					End If
				End With
			Else
				cmdNext_Click(cmdNext, New System.EventArgs)
			End If
		End If
	End Sub

	Private Sub CboCatEntry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCatEntry_1.SelectedIndexChanged
		' Selection changes made by the code while it fills a list are not saved.
		If Not mblnInitializeDone Or mblnChangingCboCatEntry Then Exit Sub
		SaveCatEntry(modCommonControl.IndexOfName(CType(sender, ComboBox).Name))
	End Sub

	Private Sub CboCatEntry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboCatEntry_1.Validating
		' Saving again on Validating also keeps text that was typed without changing the selected
		' index.
		SaveCatEntry(modCommonControl.IndexOfName(CType(sender, ComboBox).Name))
	End Sub
End Class
