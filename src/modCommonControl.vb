Friend Module modCommonControl

    ''' <summary>Why the program lets the window messages run.</summary>
    Friend Enum genuDoEventsReason
        RefreshScreen = 0
    End Enum

    ' Pixels of the screen per design pixel (design at 96 dpi).
    Private msngPixFac As Single = 0

    ''' <summary>A length of the design (96 dpi) in pixels of the screen.</summary>
    Friend Function Pix(ByVal vsng As Single) As Integer
        If msngPixFac = 0 Then
            Try
                Using gr As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    msngPixFac = gr.DpiX / 96.0!
                End Using
            Catch exc As Exception
                msngPixFac = 1
            End Try
            If msngPixFac <= 0 Then msngPixFac = 1
        End If
        Return CInt(vsng * msngPixFac)
    End Function

    ''' <summary>Lets the window messages run (the screen is repainted).</summary>
    Friend Sub DoEvents(ByVal veintReason As genuDoEventsReason)
        DoNothingWith(veintReason)
        Application.DoEvents()
    End Sub

    ''' <summary>Uses a value that a method must take but does not need.</summary>
    Friend Sub DoNothingWith(ByVal vobj As Object)
    End Sub

    Friend Sub MousePointerDefault()
        Cursor.Current = Cursors.Default
    End Sub

    Friend Sub MousePointerHourglass()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Friend Function ShiftPressed() As Boolean
        Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
    End Function

    ''' <summary>True when the user can click the control: it and its parents are visible and enabled.</summary>
    Friend Function IsClickable(ByVal vctl As Control) As Boolean
        Dim ctl As Control = vctl
        If vctl Is Nothing Then Return False
        Do While ctl IsNot Nothing
            If Not ctl.Visible Or Not ctl.Enabled Then Return False
            ctl = ctl.Parent
        Loop
        Return True
    End Function

    ''' <summary>Sets the focus if the control can take it.</summary>
    Friend Sub SecureSetFocus(ByVal vctl As Control)
        Try
            If vctl IsNot Nothing AndAlso vctl.CanFocus Then vctl.Focus()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
        End Try
    End Sub

    ''' <summary>Validates the controls of the form (the one with the focus ends its input).</summary>
    Friend Sub ValidateControls(ByVal vfrm As Form)
        Try
            vfrm.ValidateChildren()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' True when a layout event concerns the size of the control itself (so that it must
    ''' arrange its content), not just one of its children.
    ''' </summary>
    Friend Function LayoutAffectsControl(ByVal e As LayoutEventArgs, ByVal vctl As Control) As Boolean
        If vctl Is Nothing OrElse vctl.IsDisposed Then Return False
        ' Mono names the affected control only in AffectedComponent
        Dim ctlAffected As Control = TryCast(e.AffectedComponent, Control)
        If ctlAffected Is Nothing Then Return True
        If ctlAffected Is vctl Then Return True
        Return e.AffectedProperty = "Bounds" AndAlso ctlAffected Is vctl.Parent
    End Function

    ' The text box entered last whose text is to be selected by the mouse up that entered it.
    Private mtxtEntered As TextBoxBase

    ''' <summary>
    ''' Selects the whole text of a text box when it is entered. Called again on the mouse up
    ''' of the click that entered it, it selects it once more (the click would take the
    ''' selection away); later clicks place the caret as usual.
    ''' </summary>
    Friend Sub TxtEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim txt As TextBoxBase = TryCast(sender, TextBoxBase)
        If txt Is Nothing Then Exit Sub
        If TypeOf e Is MouseEventArgs Then
            If txt IsNot mtxtEntered Then Exit Sub
            mtxtEntered = Nothing
            If txt.SelectionLength > 0 Then Exit Sub
        Else
            mtxtEntered = txt
        End If
        txt.SelectAll()
    End Sub

    ''' <summary>The index at the end of a control's name: "_cmdDirec_3" gives 3 (-1 if none).</summary>
    Friend Function IndexOfName(ByVal vstrName As String) As Short
        Dim intPos As Integer
        If vstrName Is Nothing Then Return -1
        intPos = vstrName.LastIndexOf("_"c)
        If intPos < 0 Then Return -1
        Return DataSho(vstrName.Substring(intPos + 1), -1)
    End Function

    ''' <summary>The name of a control without its last index: "rtfAdd_1_2" gives "rtfAdd_1".</summary>
    Friend Function NameWithoutIndex(ByVal vstrName As String) As String
        Dim intPos As Integer
        If vstrName Is Nothing Then Return ""
        If vstrName.StartsWith("_") Then vstrName = vstrName.Substring(1)
        intPos = vstrName.LastIndexOf("_"c)
        If intPos < 0 OrElse IndexOfName(vstrName) < 0 Then Return vstrName
        Return vstrName.Substring(0, intPos)
    End Function

    ''' <summary>A new font; an unknown font name or style gives the default font in that size.</summary>
    Friend Function NewSecureFont(ByVal vstrName As String, ByVal vsngSize As Single, Optional ByVal veStyle As FontStyle = FontStyle.Regular, Optional ByVal veUnit As GraphicsUnit = GraphicsUnit.Point, Optional ByVal vbytCharSet As Byte = 1) As Font
        Try
            Return New Font(vstrName, vsngSize, veStyle, veUnit, vbytCharSet)
        Catch exc As Exception
            Try
                Return New Font(SystemFonts.DefaultFont.FontFamily, vsngSize, veStyle, veUnit)
            Catch exc2 As Exception
                Return New Font(SystemFonts.DefaultFont.FontFamily, vsngSize, FontStyle.Regular, veUnit)
            End Try
        End Try
    End Function

    ''' <summary>The font in another style (the font itself if that fails).</summary>
    Friend Function NewSecureFont(ByVal vfnt As Font, ByVal veStyle As FontStyle) As Font
        Try
            Return New Font(vfnt, veStyle)
        Catch exc As Exception
            Return vfnt
        End Try
    End Function

    ' ===================== Check boxes, options =====================

    Friend Function BlnOfChk(ByVal vchk As CheckBox) As Boolean
        Return vchk.CheckState = CheckState.Checked
    End Function

    Friend Sub SetChk(ByVal vchk As CheckBox, ByVal vbln As Boolean)
        vchk.CheckState = IIf(vbln, CheckState.Checked, CheckState.Unchecked)
    End Sub

    Friend Function BlnOfOpt(ByVal vopt As RadioButton) As Boolean
        Return vopt.Checked
    End Function

    Friend Sub SetOpt(ByVal vopt As RadioButton, ByVal vbln As Boolean)
        If vopt.Checked <> vbln Then vopt.Checked = vbln
    End Sub

    ' ===================== Lists =====================

    ''' <summary>
    ''' Fills the combo box with the items of vstrItems (divided by "#") and selects the item
    ''' vintSelect (none if it is negative).
    ''' </summary>
    Friend Sub CboFill(ByVal vcbo As ComboBox, ByVal vstrItems As String, ByVal vintSelect As Integer)
        vcbo.BeginUpdate()
        vcbo.Items.Clear()
        For Each strItem As String In Split(vstrItems, "#")
            vcbo.Items.Add(strItem)
        Next
        vcbo.EndUpdate()
        SetCbo(vcbo, vintSelect)
    End Sub

    ''' <summary>Selects the item (none if the index is negative or past the end).</summary>
    Friend Sub SetCbo(ByVal vcbo As ComboBox, ByVal vintIndex As Integer)
        If vintIndex < 0 Or vintIndex >= vcbo.Items.Count Then vintIndex = -1
        If vcbo.SelectedIndex <> vintIndex Then vcbo.SelectedIndex = vintIndex
    End Sub

    ''' <summary>Selects the item of the list box (none if the index is negative or past the end).</summary>
    Friend Sub SetLst(ByVal vlst As ListBox, ByVal vintIndex As Integer)
        If vintIndex < 0 Or vintIndex >= vlst.Items.Count Then vintIndex = -1
        If vlst.SelectedIndex <> vintIndex Then vlst.SelectedIndex = vintIndex
    End Sub

    ''' <summary>Checks or unchecks all items.</summary>
    Friend Sub LstCheck(ByVal vlst As CheckedListBox, ByVal vbln As Boolean)
        Dim intI As Integer
        For intI = 0 To vlst.Items.Count - 1
            vlst.SetItemChecked(intI, vbln)
        Next
    End Sub

    Friend Function LstCheckedCount(ByVal vlst As CheckedListBox) As Integer
        Return vlst.CheckedItems.Count
    End Function

    ' ===================== Tabs, scroll bars =====================

    Friend Sub SetTab(ByVal vtab As TabControl, ByVal vintIndex As Integer)
        If vintIndex >= 0 And vintIndex < vtab.TabCount Then
            If vtab.SelectedIndex <> vintIndex Then vtab.SelectedIndex = vintIndex
        End If
    End Sub

    Friend Sub SetTab(ByVal vtab As TabControl, ByVal vtpg As TabPage)
        If vtab.TabPages.Contains(vtpg) AndAlso vtab.SelectedTab IsNot vtpg Then vtab.SelectedTab = vtpg
    End Sub

    ''' <summary>Sets the value of the scroll bar, held within what the user can reach.</summary>
    Friend Sub SetVsb(ByVal vsb As ScrollBar, ByVal vintValue As Integer)
        Dim intMax As Integer = MaxInt(vsb.Maximum - vsb.LargeChange + 1, vsb.Minimum)
        vintValue = MinMaxInt(vintValue, vsb.Minimum, intMax)
        If vsb.Value <> vintValue Then vsb.Value = vintValue
    End Sub

    Friend Sub SetHsb(ByVal hsb As ScrollBar, ByVal vintValue As Integer)
        SetVsb(hsb, vintValue)
    End Sub

    ''' <summary>
    ''' Sets the range that the user reaches (vintMin to vintMax) and the large step; the value
    ''' is held within it.
    ''' </summary>
    Friend Sub ScrollBarMinMaxLarge(ByVal vsb As ScrollBar, ByVal vintMin As Integer, ByVal vintMax As Integer, ByVal vintLarge As Integer)
        Dim intValue As Integer = vsb.Value
        vintLarge = MaxInt(vintLarge, 1)
        vintMax = MaxInt(vintMax, vintMin)
        vsb.Minimum = vintMin
        vsb.Maximum = vintMax + vintLarge - 1
        vsb.LargeChange = vintLarge
        vsb.Value = MinMaxInt(intValue, vintMin, vintMax)
    End Sub

    ' ===================== Data grid views =====================

    ''' <summary>
    ''' Makes the cell (row, column) the current cell; vblnScroll brings it into view.
    ''' </summary>
    Friend Sub DgvSet(ByVal vdgv As DataGridView, ByVal vintRow As Integer, ByVal vintCol As Integer, ByVal vblnScroll As Boolean)
        If vintRow < 0 Or vintRow >= vdgv.RowCount Then Exit Sub
        If vintCol < 0 Or vintCol >= vdgv.ColumnCount Then vintCol = 0
        If vdgv.ColumnCount = 0 Then Exit Sub
        If Not vdgv.Rows(vintRow).Cells(vintCol).Visible Then vintCol = FirstVisibleCol(vdgv)
        If vintCol < 0 Then Exit Sub
        vdgv.CurrentCell = vdgv.Rows(vintRow).Cells(vintCol)
        If vblnScroll AndAlso Not vdgv.Rows(vintRow).Displayed Then
            Try
                vdgv.FirstDisplayedScrollingRowIndex = vintRow
            Catch exc As Exception
                ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
            End Try
        End If
    End Sub

    Private Function FirstVisibleCol(ByVal vdgv As DataGridView) As Integer
        Dim col As DataGridViewColumn = vdgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
        If col Is Nothing Then Return -1
        Return col.Index
    End Function

    Private Function CurCol(ByVal vdgv As DataGridView) As Integer
        If vdgv.CurrentCell Is Nothing Then Return FirstVisibleCol(vdgv)
        Return vdgv.CurrentCell.ColumnIndex
    End Function

    ''' <summary>
    ''' Mono only (from a grid's KeyDown): the Delete key removes the selected rows after KeyDown
    ''' without raising UserDeletingRow, and the current row's RowLeave would come after its table
    ''' row is gone. So the row is left first, vDeleting raised for each selected row (from the
    ''' last) and the rows not kept removed here; the grid then finds none selected.
    ''' </summary>
    Friend Sub DgvDeleteKey(ByVal vdgv As DataGridView, ByVal e As KeyEventArgs, ByVal vDeleting As DataGridViewRowCancelEventHandler)
        If e.KeyCode <> Keys.Delete Or Not vdgv.AllowUserToDeleteRows Or vdgv.CurrentCell Is Nothing Then Exit Sub
        Dim intRow As Integer = vdgv.CurrentCell.RowIndex
        Dim intCol As Integer = vdgv.CurrentCell.ColumnIndex
        Dim lstRows As List(Of DataGridViewRow) = vdgv.SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).OrderByDescending(Function(r) r.Index).ToList()
        If lstRows.Count = 0 Then Exit Sub
        vdgv.CurrentCell = Nothing
        For Each dgvr As DataGridViewRow In lstRows
            Dim eDel As New DataGridViewRowCancelEventArgs(dgvr)
            vDeleting(vdgv, eDel)
            If eDel.Cancel Then Continue For
            ' A row bound to a table row is deleted in the table (the grid follows).
            If TypeOf dgvr.DataBoundItem Is DataRowView Then CType(dgvr.DataBoundItem, DataRowView).Delete() Else vdgv.Rows.Remove(dgvr)
        Next
        vdgv.ClearSelection()
        ' Back to a row left, not onto the new row (that would add a row to the table).
        intRow = Math.Min(intRow, vdgv.RowCount - 1 - IIfInt(vdgv.AllowUserToAddRows, 1, 0))
        If intRow >= 0 Then vdgv.CurrentCell = vdgv.Rows(intRow).Cells(intCol)
    End Sub

    ''' <summary>Moves to the last row.</summary>
    Friend Sub DgvMoveLast(ByVal vdgv As DataGridView)
        DgvSet(vdgv, vdgv.RowCount - 1, CurCol(vdgv), True)
    End Sub

    ''' <summary>
    ''' Moves to the next row (the same column if vblnKeepCol, else the first); with
    ''' vblnWrap the last row goes to the first. The new row, -1 if there is none.
    ''' </summary>
    Friend Function DgvMoveNext(ByVal vdgv As DataGridView, ByVal vblnKeepCol As Boolean, ByVal vblnWrap As Boolean) As Integer
        Dim intRow As Integer = IIfInt(vdgv.CurrentCell Is Nothing, -1, vdgv.CurrentCellAddress.Y) + 1
        If intRow >= vdgv.RowCount Then
            If Not vblnWrap Or vdgv.RowCount = 0 Then Return -1
            intRow = 0
        End If
        DgvSet(vdgv, intRow, IIfInt(vblnKeepCol, CurCol(vdgv), FirstVisibleCol(vdgv)), True)
        Return intRow
    End Function

    ''' <summary>
    ''' Moves to the previous row; at the first row it stays with vblnStay, else it wraps to the
    ''' last. The new row, -1 if there is none.
    ''' </summary>
    Friend Function DgvMovePrev(ByVal vdgv As DataGridView, ByVal vblnKeepCol As Boolean, ByVal vblnStay As Boolean) As Integer
        Dim intRow As Integer = IIfInt(vdgv.CurrentCell Is Nothing, vdgv.RowCount, vdgv.CurrentCellAddress.Y) - 1
        If vdgv.RowCount = 0 Then Return -1
        If intRow < 0 Then
            If vblnStay Then intRow = 0 Else intRow = vdgv.RowCount - 1
        End If
        DgvSet(vdgv, intRow, IIfInt(vblnKeepCol, CurCol(vdgv), FirstVisibleCol(vdgv)), True)
        Return intRow
    End Function

End Module
