' Lays out the editing form's framed panels at a given position and size, and handles the Next and
' Previous buttons for the vocabulary grid. The two list panels stack rows of a label, a separator
' text box and a rich text box, and the category panel stacks pairs of combo boxes. Each of these
' panels clones new rows from row 1 while more fit, up to a fixed cap, and hides the rows that no
' longer fit. Per-part counters record how many rows exist (the M counters) and how many are shown
' (the N counters), and these are shared with the rest of the form. After the list panels are laid
' out, every row is empty and must be refilled by the caller.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDBEdit
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Places the list frame of part vintIPart and lays out its rows. The requested height only
	''' limits how many rows are shown, because the frame is then shrunk to fit the last visible
	''' row.
	''' </summary>
	Private Sub MoveF3dVok(ByVal vintIPart As Integer, ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, ByVal vintFH_Px As Integer)
        ' CInt rounds half to even, so a factor of 1 gives 24.5 and then 24, while a factor of 1.1
        ' gives 26.9 and then 27.
        Dim intRTF_Line_Height_Px As Integer = CInt(24.0F * msngRTFHeightFac + 0.5)
		' The row pitch is the line height plus the gap, and each row sits this far below the one
		' before it.
		Dim intRTF_Height_Px As Integer = intRTF_Line_Height_Px + mintRTF_GAP_px
		Dim addIndex As Boolean
		Dim intJ As Integer
		
		f3dVok(vintIPart).SetBounds(vintFL_Px, vintFT_Px, vintFW_Px, vintFH_Px)
        ' The caption stretches to 2 px short of the frame's right edge.
        lblVokCapt(vintIPart).Width = f3dVok(vintIPart).Width - lblVokCapt(vintIPart).Left - Pix(2)
		
		' If row 1's height differs from the new line height, the scale has changed since the last
		' layout, so rows 2 to M are restacked at the new pitch. And does not short-circuit, so
		' row 1 must exist even when M is 1.
		If mintMVokControl(vintIPart) > 1 And rtfVok(vintIPart, 1).Height <> intRTF_Line_Height_Px Then
			For intJ = 2 To mintMVokControl(vintIPart)
				rtfVok(vintIPart, intJ).Visible = True
				txtVokSep(vintIPart, intJ).SetBounds(txtVokSep(vintIPart, intJ - 1).Left, txtVokSep(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				lblVok(vintIPart, intJ).SetBounds(lblVok(vintIPart, intJ - 1).Left, lblVok(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				rtfVok(vintIPart, intJ).SetBounds(rtfVok(vintIPart, intJ - 1).Left, rtfVok(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			Next intJ
		End If
		' Every created row, shown or hidden, gets the new width and height. For example, a 400 px
		' frame gives rich text boxes 264 px wide.
		For intJ = 1 To mintMVokControl(vintIPart)
            rtfVok(vintIPart, intJ).Width = vintFW_Px - Pix(136)
			rtfVok(vintIPart, intJ).Height = intRTF_Line_Height_Px
			SetTxtHeight(txtVokSep(vintIPart, intJ), intRTF_Line_Height_Px)
		Next intJ
		
        vsbVok(vintIPart).Left = vintFW_Px - Pix(25)
		
		' The loop starts at the last created row and assumes that all created rows are shown.
		intJ = mintMVokControl(vintIPart)
		mintNVokControl(vintIPart) = mintMVokControl(vintIPart)
		
		Do 
			addIndex = False
            ' A row is added only if one more pitch plus 4 px still fits, and only while there are
            ' fewer than 8 rows. For example, with a frame height of 200, a pitch of 30 and a last
            ' row ending at 157, the sum is 157 + 30 + 4 = 191, which is below 200, so a row is
            ' added at top 130.
            If rtfVok(vintIPart, intJ).Top + rtfVok(vintIPart, intJ).Height + intRTF_Height_Px + Pix(4) < vintFH_Px And intJ < 8 Then
                ' Rows above intJ already exist but were hidden by the shrink step, so no new row
                ' is created. Exiting here also stops the loop from adding and removing the same
                ' row again and again.
                If intJ < mintMVokControl(vintIPart) Then Exit Do
				intJ = intJ + 1
				addIndex = True
				Dim tmplblVok As New Label
				tmplblVok.Name = "lblVok_" & DataStr(vintIPart) & "_" & DataStr(intJ)
				' The new label copies its settings from row 1 of the same part, and so do the new
				' text box and rich text box below.
				InitializeLbl(tmplblVok, lblVok(vintIPart, 1))
                AddHandler tmplblVok.Click, AddressOf LblVok_Click
				f3dVok(vintIPart).Controls.Add(tmplblVok)
				tmplblVok.SetBounds(lblVok(vintIPart, intJ - 1).Left, lblVok(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				' ReDim Preserve can only grow the last dimension, so the first dimension stays 0
				' to 2 and the new slots for the other parts remain Nothing.
				If intJ > UBound(lblVok, 2) Then
					ReDim Preserve lblVok(2, intJ)
				End If
				lblVok(vintIPart, intJ) = tmplblVok
				Dim tmptxtVokSep As New TextBox
				tmptxtVokSep.Name = "txtVokSep_" & DataStr(vintIPart) & "_" & DataStr(intJ)
				InitializeTxt(tmptxtVokSep, txtVokSep(vintIPart, 1))
                AddHandler tmptxtVokSep.Click, AddressOf TxtVokSep_Click
                AddHandler tmptxtVokSep.Enter, AddressOf TxtVokSep_Enter
                AddHandler tmptxtVokSep.KeyDown, AddressOf TxtVokSep_KeyDown
                AddHandler tmptxtVokSep.KeyPress, AddressOf TxtVokSep_KeyPress
                AddHandler tmptxtVokSep.KeyUp, AddressOf TxtVokSep_KeyUp
                AddHandler tmptxtVokSep.MouseUp, AddressOf TxtVokSep_MouseUp
                AddHandler tmptxtVokSep.Validating, AddressOf TxtVokSep_Validating
				f3dVok(vintIPart).Controls.Add(tmptxtVokSep)
				tmptxtVokSep.SetBounds(txtVokSep(vintIPart, intJ - 1).Left, txtVokSep(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				SetTxtHeight(tmptxtVokSep, intRTF_Line_Height_Px)
				If intJ > UBound(txtVokSep, 2) Then
					ReDim Preserve txtVokSep(2, intJ)
				End If
				txtVokSep(vintIPart, intJ) = tmptxtVokSep
				Dim tmprtfVok As New RichTextBox
				tmprtfVok.Name = "rtfVok_" & DataStr(vintIPart) & "_" & DataStr(intJ)
				InitializeRtf(tmprtfVok, rtfVok(vintIPart, 1))
                AddHandler tmprtfVok.Click, AddressOf RtfVok_Click
                AddHandler tmprtfVok.DragDrop, AddressOf RtfVok_DragDrop
                AddHandler tmprtfVok.DragOver, AddressOf RtfVok_DragOver
                AddHandler tmprtfVok.Enter, AddressOf RtfVok_Enter
                AddHandler tmprtfVok.KeyDown, AddressOf RtfVok_KeyDown
                AddHandler tmprtfVok.KeyPress, AddressOf RtfVok_KeyPress
                AddHandler tmprtfVok.KeyUp, AddressOf RtfVok_KeyUp
                AddHandler tmprtfVok.MouseUp, AddressOf RtfVok_MouseUp
                AddHandler tmprtfVok.Validating, AddressOf RtfVok_Validating
				f3dVok(vintIPart).Controls.Add(tmprtfVok)
				tmprtfVok.SetBounds(rtfVok(vintIPart, intJ - 1).Left, rtfVok(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				If intJ > UBound(rtfVok, 2) Then
					ReDim Preserve rtfVok(2, intJ)
				End If
				rtfVok(vintIPart, intJ) = tmprtfVok
				' A newly built row is both created and visible, so M and N advance together.
				mintMVokControl(vintIPart) = intJ
				mintNVokControl(vintIPart) = intJ
			End If
            ' While the bottom of the current row plus 4 px overflows the frame, one fewer row is
            ' shown, but at least one row always stays.
            If rtfVok(vintIPart, intJ).Top + rtfVok(vintIPart, intJ).Height + Pix(4) > vintFH_Px And intJ > 1 Then
				intJ = intJ - 1
				addIndex = True
				mintNVokControl(vintIPart) = intJ
			End If
		Loop While addIndex
		
		' Rows beyond N stay in the frame but are hidden. All rows are cleared, so the caller has
		' to refill their content after every layout.
		For intJ = 1 To mintMVokControl(vintIPart)
			txtVokSep(vintIPart, intJ).Text = ""
			txtVokSep(vintIPart, intJ).Visible = (intJ <= mintNVokControl(vintIPart))
			lblVok(vintIPart, intJ).Text = ""
			lblVok(vintIPart, intJ).Visible = (intJ <= mintNVokControl(vintIPart))
			rtfVok(vintIPart, intJ).Visible = (intJ <= mintNVokControl(vintIPart))
			rtfVok(vintIPart, intJ).Rtf = ""
		Next intJ
		
		' The scroll bar runs from the top of row 1 to the bottom of row N, assuming all rows have
		' the same height.
		vsbVok(vintIPart).Height = rtfVok(vintIPart, mintNVokControl(vintIPart)).Top - rtfVok(vintIPart, 1).Top + rtfVok(vintIPart, 1).Height
        ' The frame ends 10 px below the last visible row.
        f3dVok(vintIPart).Height = rtfVok(vintIPart, mintNVokControl(vintIPart)).Top + rtfVok(vintIPart, mintNVokControl(vintIPart)).Height + Pix(10)
	End Sub
	
	''' <summary>
	''' Works like MoveF3dVok, but it allows up to 10 rows and keeps 25 px free below the rows for
	''' the horizontal scroll bar and the number label.
	''' </summary>
	Private Sub MoveF3dAdd(ByVal vintIPart As Integer, ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, ByVal vintFH_Px As Integer)
        Dim intRTF_Line_Height_Px As Integer = CInt(24.0F * msngRTFHeightFac + 0.5)
		Dim intRTF_Height_Px As Integer = intRTF_Line_Height_Px + mintRTF_GAP_px
		Dim addIndex As Boolean
		Dim intJ As Integer
		
		f3dAdd(vintIPart).SetBounds(vintFL_Px, vintFT_Px, vintFW_Px, vintFH_Px)
        lblAddCapt(vintIPart).Width = f3dAdd(vintIPart).Width - lblAddCapt(vintIPart).Left - Pix(2)
		
		If mintMAddControl(vintIPart) > 1 And rtfAdd(vintIPart, 1).Height <> intRTF_Line_Height_Px Then
			For intJ = 2 To mintMAddControl(vintIPart)
				rtfAdd(vintIPart, intJ).Visible = True
				txtAddSep(vintIPart, intJ).SetBounds(txtAddSep(vintIPart, intJ - 1).Left, txtAddSep(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				lblAdd(vintIPart, intJ).SetBounds(lblAdd(vintIPart, intJ - 1).Left, lblAdd(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				rtfAdd(vintIPart, intJ).SetBounds(rtfAdd(vintIPart, intJ - 1).Left, rtfAdd(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			Next intJ
		End If
		For intJ = 1 To mintMAddControl(vintIPart)
            rtfAdd(vintIPart, intJ).Width = vintFW_Px - Pix(136)
			rtfAdd(vintIPart, intJ).Height = intRTF_Line_Height_Px
			SetTxtHeight(txtAddSep(vintIPart, intJ), intRTF_Line_Height_Px)
		Next intJ
		
        vsbAdd(vintIPart).Left = vintFW_Px - Pix(25)
		
		intJ = mintMAddControl(vintIPart)
		mintNAddControl(vintIPart) = mintMAddControl(vintIPart)
		
		Do 
			addIndex = False
            ' The 25 px margin here, instead of 4 px, leaves room for the horizontal scroll bar
            ' placed under the last visible row.
            If rtfAdd(vintIPart, intJ).Top + rtfAdd(vintIPart, intJ).Height + intRTF_Height_Px + Pix(25) < vintFH_Px And intJ < 10 Then
                If intJ < mintMAddControl(vintIPart) Then Exit Do
				intJ = intJ + 1
				addIndex = True
				Dim tmplblAdd As New Label
				tmplblAdd.Name = "lblAdd_" & DataStr(vintIPart) & "_" & DataStr(intJ)
				InitializeLbl(tmplblAdd, lblAdd(vintIPart, 1))
				f3dAdd(vintIPart).Controls.Add(tmplblAdd)
				tmplblAdd.SetBounds(lblAdd(vintIPart, intJ - 1).Left, lblAdd(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				If intJ > UBound(lblAdd, 2) Then
					ReDim Preserve lblAdd(2, intJ)
				End If
				lblAdd(vintIPart, intJ) = tmplblAdd
				Dim tmptxtAddSep As New TextBox
				tmptxtAddSep.Name = "txtAddSep_" & DataStr(vintIPart) & "_" & DataStr(intJ)
				InitializeTxt(tmptxtAddSep, txtAddSep(vintIPart, 1))
                AddHandler tmptxtAddSep.Click, AddressOf TxtAddSep_Click
                AddHandler tmptxtAddSep.Enter, AddressOf TxtAddSep_Enter
                AddHandler tmptxtAddSep.KeyDown, AddressOf TxtAddSep_KeyDown
                AddHandler tmptxtAddSep.KeyPress, AddressOf TxtAddSep_KeyPress
                AddHandler tmptxtAddSep.KeyUp, AddressOf TxtAddSep_KeyUp
                AddHandler tmptxtAddSep.MouseUp, AddressOf TxtAddSep_MouseUp
                AddHandler tmptxtAddSep.Validating, AddressOf TxtAddSep_Validating
				f3dAdd(vintIPart).Controls.Add(tmptxtAddSep)
				tmptxtAddSep.SetBounds(txtAddSep(vintIPart, intJ - 1).Left, txtAddSep(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				SetTxtHeight(tmptxtAddSep, intRTF_Line_Height_Px)
				If intJ > UBound(txtAddSep, 2) Then
					ReDim Preserve txtAddSep(2, intJ)
				End If
				txtAddSep(vintIPart, intJ) = tmptxtAddSep
				Dim tmprtfAdd As New RichTextBox
				tmprtfAdd.Name = "rtfAdd_" & DataStr(vintIPart) & "_" & DataStr(intJ)
				InitializeRtf(tmprtfAdd, rtfAdd(vintIPart, 1))
                AddHandler tmprtfAdd.Click, AddressOf RtfAdd_Click
                AddHandler tmprtfAdd.DragDrop, AddressOf RtfAdd_DragDrop
                AddHandler tmprtfAdd.DragOver, AddressOf RtfAdd_DragOver
                AddHandler tmprtfAdd.Enter, AddressOf RtfAdd_Enter
                AddHandler tmprtfAdd.KeyDown, AddressOf RtfAdd_KeyDown
                AddHandler tmprtfAdd.KeyPress, AddressOf RtfAdd_KeyPress
                AddHandler tmprtfAdd.KeyUp, AddressOf RtfAdd_KeyUp
                AddHandler tmprtfAdd.MouseUp, AddressOf RtfAdd_MouseUp
                AddHandler tmprtfAdd.Validating, AddressOf RtfAdd_Validating
				f3dAdd(vintIPart).Controls.Add(tmprtfAdd)
				tmprtfAdd.SetBounds(rtfAdd(vintIPart, intJ - 1).Left, rtfAdd(vintIPart, intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				If intJ > UBound(rtfAdd, 2) Then
					ReDim Preserve rtfAdd(2, intJ)
				End If
				rtfAdd(vintIPart, intJ) = tmprtfAdd
				mintMAddControl(vintIPart) = intJ
				mintNAddControl(vintIPart) = intJ
			End If
            If rtfAdd(vintIPart, intJ).Top + rtfAdd(vintIPart, intJ).Height + Pix(25) > vintFH_Px And intJ > 1 Then
				intJ = intJ - 1
				addIndex = True
				mintNAddControl(vintIPart) = intJ
			End If
		Loop While addIndex
		
		For intJ = 1 To mintMAddControl(vintIPart)
			txtAddSep(vintIPart, intJ).Text = ""
			txtAddSep(vintIPart, intJ).Visible = (intJ <= mintNAddControl(vintIPart))
			lblAdd(vintIPart, intJ).Text = ""
			lblAdd(vintIPart, intJ).Visible = (intJ <= mintNAddControl(vintIPart))
			rtfAdd(vintIPart, intJ).Visible = (intJ <= mintNAddControl(vintIPart))
			rtfAdd(vintIPart, intJ).Rtf = ""
		Next intJ
		
        ' The horizontal scroll bar sits 6 px below the last visible row and is as wide as the
        ' rich text boxes, and the number label is placed on the same line.
        hsbAdd(vintIPart).Top = rtfAdd(vintIPart, mintNAddControl(vintIPart)).Top + rtfAdd(vintIPart, mintNAddControl(vintIPart)).Height + Pix(6)
		hsbAdd(vintIPart).Width = rtfAdd(vintIPart, 1).Width
		lblAddNum(vintIPart).Top = hsbAdd(vintIPart).Top
        ' The vertical scroll bar stretches down to the bottom of the horizontal one.
        vsbAdd(vintIPart).Height = hsbAdd(vintIPart).Top + hsbAdd(vintIPart).Height - vsbAdd(vintIPart).Top
        ' The frame ends 33 px below the last visible row, which leaves room for the horizontal
        ' scroll bar.
        f3dAdd(vintIPart).Height = rtfAdd(vintIPart, mintNAddControl(vintIPart)).Top + rtfAdd(vintIPart, mintNAddControl(vintIPart)).Height + Pix(33)
	End Sub
	
	''' <summary>
	''' Resizes the media frame in width only, keeping its current height, and splits its fields
	''' into two columns.
	''' </summary>
	Private Sub MoveF3dMed(ByVal vintIPart As Integer, ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, ByVal vintFH_Px As Integer)
        Dim vintHalfW As Integer
		Dim intJ As Integer
		
		f3dMed(vintIPart).SetBounds(vintFL_Px, vintFT_Px, vintFW_Px, f3dMed(vintIPart).Height)
        lblMedCapt(vintIPart).Width = f3dMed(vintIPart).Width - lblMedCapt(vintIPart).Left - Pix(2)
		
        ' Integer division gives the column width. For example, a 400 px frame gives (400 - 30) \
        ' 2 = 185, so the right column's icons sit at 189, its text boxes at 213, and each
        ' half-width text box is 155 px wide.
        vintHalfW = (vintFW_Px - Pix(30)) \ 2
        lblMedIcon(vintIPart, 2).Left = Pix(4) + vintHalfW
        lblMedIcon(vintIPart, 3).Left = Pix(4) + vintHalfW
        txtMed(vintIPart, 2).Left = Pix(28) + vintHalfW
        txtMed(vintIPart, 3).Left = Pix(28) + vintHalfW
		
		' Fields 0 to 3 fill the two columns and are cleared as they are resized.
		For intJ = 0 To 3
			txtMed(vintIPart, intJ).Text = ""
            txtMed(vintIPart, intJ).Width = vintHalfW - Pix(30)
		Next intJ
		' Field 4 spans both columns, so in the 400 px example it is 2 * 185 - 30 = 340 px wide.
		txtMed(vintIPart, 4).Text = ""
        txtMed(vintIPart, 4).Width = 2 * vintHalfW - Pix(30)
		
        hsbMed(vintIPart).Width = vintFW_Px - Pix(156)
        vsbMed(vintIPart).Left = vintFW_Px - Pix(21)
	End Sub
	
	''' <summary>
	''' The picture fills the frame, leaving 16 px across and 28 px down, and the vertical scroll
	''' bar overlays its right edge.
	''' </summary>
	Private Sub MoveF3dView(ByVal vintIPart As Integer, ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, ByVal vintFH_Px As Integer)
		f3dView(vintIPart).SetBounds(vintFL_Px, vintFT_Px, vintFW_Px, vintFH_Px)
        lblViewCapt(vintIPart).Width = f3dView(vintIPart).Width - lblViewCapt(vintIPart).Left - Pix(2)
		
        picView(vintIPart).Width = vintFW_Px - Pix(16)
        picView(vintIPart).Height = vintFH_Px - Pix(28)
        vsbView(vintIPart).SetBounds(picView(vintIPart).Left + picView(vintIPart).Width - vsbView(vintIPart).Width, picView(vintIPart).Top, vsbView(vintIPart).Width, picView(vintIPart).Height)
		' The scroll bar overlaps the picture box, so it is raised in z-order to stay visible
		' above it.
		vsbView(vintIPart).BringToFront()
	End Sub
	
	''' <summary>
	''' Lays out the category frame as rows of field and entry combo pairs. Rows are added while
	''' they fit, up to 8, and rows that overflow are hidden.
	''' </summary>
	Private Sub MoveF3dTab(ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, ByVal vintFH_Px As Integer)
		Dim intJ As Integer
		Dim addIndex As Boolean
		Dim intRTF_Height_Px As Integer
		
		f3dTab.SetBounds(vintFL_Px, vintFT_Px, vintFW_Px, vintFH_Px)
        lblTabCapt.Width = f3dTab.Width - lblTabCapt.Left - Pix(2)
		
		For intJ = 1 To mintMTabControl
            ' The field combo takes a third of the usable width but never more than 100 px. For
            ' example, a 212 px frame gives 60 px for the field and 120 px for the entry, while a
            ' 332 px frame gives 100 px and 200 px.
            cboCatField(intJ).Width = MinInt(CInt((vintFW_Px - Pix(32)) / 3.0#), Pix(100))
			cboCatEntry(intJ).Left = cboCatField(intJ).Left + cboCatField(intJ).Width + Pix(1)
            cboCatEntry(intJ).Width = vintFW_Px - Pix(32) - cboCatField(intJ).Width
		Next intJ
		
		' The row pitch comes from the entry combo's height, plus the gap and 2 px.
		intRTF_Height_Px = cboCatEntry(1).Height + mintRTF_GAP_px + Pix(2)
		
		intJ = mintMTabControl
		mintNTabControl = mintMTabControl
		Dim fillCatEntryRef As Boolean = False
		Do 
			addIndex = False
            ' Unlike the list panels, there is no check against the existing row count here, so
            ' each pass that satisfies this condition builds a new pair at intJ + 1.
            If cboCatEntry(intJ).Top + cboCatEntry(intJ).Height + intRTF_Height_Px + Pix(4) < vintFH_Px And intJ < 8 Then
				intJ = intJ + 1
				addIndex = True
				Dim tmpcboCatField As New ComboBox
				tmpcboCatField.Name = "cboCatField_" & DataStr(intJ)
				InitializeCbo(tmpcboCatField, cboCatField(1))
                AddHandler tmpcboCatField.SelectedIndexChanged, AddressOf CboCatField_SelectedIndexChanged
				f3dTab.Controls.Add(tmpcboCatField)
				tmpcboCatField.SetBounds(cboCatField(intJ - 1).Left, cboCatField(intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				' These are one-dimensional arrays, so the array grows to exactly the new row
				' index.
				ReDim Preserve cboCatField(intJ)
				cboCatField(intJ) = tmpcboCatField
				Dim tmpCboCatEntry As New ComboBox
				tmpCboCatEntry.Name = "cboCatEntry_" & DataStr(intJ)
				InitializeCbo(tmpCboCatEntry, cboCatEntry(1))
                AddHandler tmpCboCatEntry.Enter, AddressOf CboCatEntry_Enter
                AddHandler tmpCboCatEntry.KeyPress, AddressOf CboCatEntry_KeyPress
                AddHandler tmpCboCatEntry.SelectedIndexChanged, AddressOf CboCatEntry_SelectedIndexChanged
                AddHandler tmpCboCatEntry.Validating, AddressOf CboCatEntry_Validating
				f3dTab.Controls.Add(tmpCboCatEntry)
				tmpCboCatEntry.SetBounds(cboCatEntry(intJ - 1).Left, cboCatEntry(intJ - 1).Top + intRTF_Height_Px, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
				ReDim Preserve cboCatEntry(intJ)
				cboCatEntry(intJ) = tmpCboCatEntry
				mintMTabControl = intJ
				mintNTabControl = intJ
				fillCatEntryRef = True
				' The field-type array and the entry-reference array are resized with the combos,
				' so all four arrays keep the same upper bound.
				ReDim Preserve meintCboCatFieldType(mintMTabControl)
				ReDim Preserve mCatEntryRef(mintMTabControl)
			End If
            If cboCatEntry(intJ).Top + cboCatEntry(intJ).Height + Pix(4) > vintFH_Px And intJ > 1 Then
				intJ = intJ - 1
				addIndex = True
				mintNTabControl = intJ
			End If
		Loop While addIndex
		
		For intJ = 1 To mintMTabControl
			cboCatField(intJ).Visible = (intJ <= mintNTabControl)
			' An entry combo is shown only when its row is visible and its field combo has an item
			' other than the first selected.
			cboCatEntry(intJ).Visible = (intJ <= mintNTabControl) And (cboCatField(intJ).SelectedIndex > 0)
		Next intJ
		' RefreshCbos runs once, after the loop, and only if at least one row was added.
		If fillCatEntryRef Then
			RefreshCbos()
		End If
	End Sub
	
	''' <summary>
	''' Only the position and width change; the search frame keeps its current height.
	''' </summary>
	Private Sub MoveF3dSearch(ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, ByVal vintFH_Px As Integer)
		f3dSearch.SetBounds(vintFL_Px, vintFT_Px, vintFW_Px, f3dSearch.Height)
	End Sub
	
	''' <summary>
	''' Moves to the next grid row and shows it. At the end of the list it offers to switch to entry
	''' mode and, if the user agrees, starts a new entry.
	''' </summary>
	Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
		Dim intRow As Integer
        Dim eintAns As MsgBoxResult
		Dim strMsg As String
		FocusSetAway()
		' A negative result means there is no next row, which is treated as the end of the list.
		intRow = DgvMoveNext(dgvVoc, True, False)
		If intRow >= 0 Then
            ShowCurVoc(False, Nothing, 0)
		Else
            ' If the check box is already set, the question is skipped and a new entry is started
            ' straight away.
            If Not BlnOfChk(chkEmpty) Then
                strMsg = Ty("Sie haben das Ende der Liste erreicht.§00740§") & " " & vbCrLf & vbCrLf & Ty("Möchten Sie in den Eingabemodus wechseln, um neue Vokabeln eingeben zu können?§00741§")
                ' The default button is the second one, No, so pressing Enter keeps the user on
                ' the last row.
                eintAns = MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Ty("Vokabeln eingeben§00742§"))
                If eintAns <> MsgBoxResult.Yes Then
                    DgvMoveLast(dgvVoc)
                    ShowCurVoc(False, Nothing, 0)
                    Exit Sub
                Else
                    ' mblnChangingChkEmpty is true only while SetChk runs and is reset right after
                    ' it.
                    mblnChangingChkEmpty = True
                    SetChk(chkEmpty, True)
                    mblnChangingChkEmpty = False
                End If
            End If
			' This point is reached either after the user answered Yes or when the check box was
			' already set. The click handler is called with Nothing for both sender and arguments.
			cmdAddEntry_Click(Nothing, Nothing)
		End If
	End Sub
	
	''' <summary>
	''' Moves to the previous grid row and shows it. Unlike Next, there is no special handling at
	''' the start of the list.
	''' </summary>
	Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
		FocusSetAway()
        DgvMovePrev(dgvVoc, True, True)
        ShowCurVoc(False, Nothing, 0)
	End Sub
	
End Class
