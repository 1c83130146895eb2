' Lays out the vocabulary editing form and handles its events, for a grid (dgvVoc) that works
' through the helper object mVirtualDgvVoc. New rows clear the helper's buffered edit values. Row
' validation either appends a numbered DataRow to gVF.mdtabVoc or writes the buffer into an
' existing vocable, and deletion removes the table row and updates counts and mSelection. Column
' widths are saved in gVFUserOpt.mstrEditColWidth as "[sequence]widths" segments, newest first.
' cmdShow_Click stacks the entry panels from top to bottom, hiding any section that no longer
' fits, and positions each panel through MoveF3d.
Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form


    'für jeden Eingabebereich (eigene Gruppe der Eingaben "Vokabel", ...: Feld-, Text- oder RichTextBoxen, jeweils mit Label)
    'ein Panel (Frame 3D) erzeugen, in das diese Feld-/Text-/RichTextBoxen mit Label eingetragen werden:

#Region "'dgvVoc Events"
    ''' <summary>
    ''' Saves the current widths under a key built from the column type sequence. The segment for
    ''' that key is cut out of the option string and the new segment is put at the front, so the
    ''' most recent layouts come first.
    ''' </summary>
    Private Sub dgvVoc_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvVoc.ColumnWidthChanged
        If mVirtualDgvVoc Is Nothing Then Exit Sub
        ' While mblnChangingDgvVocColumnWidth is set, width changes are not stored and the saved
        ' option stays as it is.
        If mblnChangingDgvVocColumnWidth Then Exit Sub

        Dim intPosL As Integer
        Dim intPosF As Integer
        Dim strColSequ As String
        Dim strColWidthSequ As String
        Dim lngNewColWidth As Integer
        Dim strEditColWidth As String
        Dim strNewEditColWidth As String
        strColSequ = mVirtualDgvVoc.ColTypeSequence
        strColWidthSequ = mVirtualDgvVoc.ColWidthSequence(dgvVoc)
        lngNewColWidth = 0

        ' The new segment is the bracketed sequence followed directly by the width sequence.
        Dim mstrNewEditColWidth As String = "[" & strColSequ & "]" & strColWidthSequ
        strEditColWidth = gVFUserOpt.mstrEditColWidth
        ' vbBinaryCompare makes the key match case-sensitive, so keys differing only in case are
        ' separate segments.
        intPosF = InStr(strEditColWidth, "[" & strColSequ & "]", vbBinaryCompare) '("[")
        If intPosF > 0 Then
            ' Searching from one character past the segment's own "[" finds where the next segment
            ' starts.
            intPosL = InStr(intPosF + Len("["), strEditColWidth, "[", vbBinaryCompare)
            ' If the matched segment is the last one, its span runs to the end of the string.
            If intPosL = 0 Then intPosL = Len(strEditColWidth) + 1
            ' StrWithoutMid gets the span from the segment's opening bracket up to the character
            ' before the next "[", so only that one segment is dropped.
            strEditColWidth = StrWithoutMid(strEditColWidth, intPosF, intPosL - 1)
            strNewEditColWidth = mstrNewEditColWidth & strEditColWidth
        Else
            strNewEditColWidth = mstrNewEditColWidth & strEditColWidth
        End If

        ' Trims whole segments from the end, which are the oldest, until the string is at most
        ' 1024 characters. Example: at 1030 characters with the last "[" at position 1001, Left
        ' keeps 1000 characters.
        Do While Len(strNewEditColWidth) > 1024
            intPosF = InStrRev(strNewEditColWidth, "[", , vbBinaryCompare)
            If intPosF = 0 Then
                ' The string always starts with "[", so InStrRev finds at least position 1. A
                ' single oversized segment is cut to an empty string by Left(…, 0) on the next
                ' pass.
                strNewEditColWidth = "" 'fail safe (should not happen at all!)
                Exit Do
            Else
                strNewEditColWidth = Strings.Left(strNewEditColWidth, intPosF - 1)
            End If
        Loop
        gVFUserOpt.mstrEditColWidth = strNewEditColWidth
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default data-error dialog, and the
    ''' failing operation is cancelled.
    ''' </summary>
    Private Sub dgvVoc_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvVoc.DataError
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Typing in a read-only cell shows a message that names the column. The key itself is not
    ''' marked as handled.
    ''' </summary>
    Private Sub dgvVoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvVoc.KeyPress
        If mVirtualDgvVoc Is Nothing Then Exit Sub

        Dim strFieldName As String

        If dgvVoc.CurrentCell Is Nothing Then Exit Sub
        strFieldName = dgvVoc.Columns(dgvVoc.CurrentCell.ColumnIndex).Name
        If dgvVoc.CurrentCell.ReadOnly Then
            mVirtualDgvVoc.DisplayReadOnlyErrorMsg(strFieldName)
        End If
    End Sub
    ''' <summary>
    ''' Raised when the user enters the grid's new-row placeholder. The buffered edit values are
    ''' reset, and the last row index becomes the row in edit.
    ''' </summary>
    Private Sub dgvVoc_NewRowNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvVoc.NewRowNeeded
        If mVirtualDgvVoc Is Nothing Then Exit Sub

        mVirtualDgvVoc.ClearEditValues()
        mVirtualDgvVoc.mintRowInEdit = dgvVoc.Rows.Count - 1
    End Sub
    Private Sub dgvVoc_RowDirtyStateNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.QuestionEventArgs) Handles dgvVoc.RowDirtyStateNeeded
    End Sub
    ''' <summary>
    ''' Grid rows below mSelection.Count map to existing vocables. mSelection.mintVocID is 1-based,
    ''' so row index r maps to mintVocID(r + 1).
    ''' </summary>
    Private Sub dgvVoc_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVoc.RowValidated
        If mVirtualDgvVoc Is Nothing Then Exit Sub
        ' Rows are committed only while the table page is shown, so leaving the row by switching
        ' tabs writes nothing.
        If Not tabEdit.SelectedTab Is tpgTable Then Exit Sub 'tpgTable..., tpgEntry
        ' A new record is a row past the selection that is not the trailing placeholder. Example:
        ' with 10 selected vocables and 12 grid rows, row 10 is saved as new and row 11 is
        ' skipped.
        If e.RowIndex >= mSelection.Count AndAlso e.RowIndex <> dgvVoc.Rows.Count - 1 Then
            'neuen Datensatz in DBF-Datei:
            Dim intNr As Integer
            Dim drow As DataRow

            'neue bzw. freie Vok.Nummer bestimmen: DAO bietet keine Autowert-Möglichkeit!
            'deshalb auch alle Löschvorgänge so machen, dass es nicht zum Lücken in den VokNr kommt!
            'die jetzige Kodierung geht aber jedenfalls von keinen Lücken aus.
            gVF.CalcVocIDMax(gResults)
            intNr = gVF.mintVocIDMax + 1

            drow = gVF.mdtabVoc.NewRow
            drow("Nr") = intNr
            ' The row is added to the table before SaveShared and WriteEditValues run, so lookups
            ' by intNr find it.
            gVF.mdtabVoc.Rows.Add(drow)

            SaveShared(drow, True)

            ' Raises the cached maximum and count without a full recalculation.
            gVF.mintVocIDMax = MaxInt(gVF.mintVocIDMax, intNr)
            gVF.mintNVoc += 1
            ' Writes the buffered cell values into the new record, then resets the edit state and
            ' repaints the row.
            mVirtualDgvVoc.WriteEditValues(gVF, gResults, intNr)
            mVirtualDgvVoc.RowValidated()
            dgvVoc.InvalidateRow(e.RowIndex)
        ElseIf mVirtualDgvVoc.mintRowInEdit >= 0 AndAlso e.RowIndex < mSelection.Count Then
            mVirtualDgvVoc.WriteEditValues(gVF, gResults, mSelection.mintVocID(e.RowIndex + 1))
            mVirtualDgvVoc.RowValidated()
            dgvVoc.InvalidateRow(e.RowIndex)
        ElseIf dgvVoc.ContainsFocus Then
            mVirtualDgvVoc.RowValidated()
            dgvVoc.InvalidateRow(e.RowIndex)
        End If
    End Sub
    Private Sub dgvVoc_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvVoc.UserDeletingRow
        If mVirtualDgvVoc Is Nothing Then Exit Sub

        Dim intVocID As Integer

        ' Only rows backed by the selection delete data. The placeholder row goes straight to the
        ' edit-state check at the end.
        If e.Row.Index < mSelection.Count Then
            intVocID = mSelection.mintVocID(e.Row.Index + 1)
            Try
                gVF.CalcNVoc()
                'Status anzeigen:
                gStatus.Show()

                ' A count below 2 means the deletion would leave the file empty, so the deletion
                ' is refused.
                If gVF.mintNVoc < 2 Then
                    MsgBox(Ty("Vokabeldateien müssen mindestens eine Vokabel enthalten!§00737§"))
                    e.Cancel = True
                    Exit Sub
                End If
                If intVocID <= 0 Then
                    e.Cancel = True
                    Exit Sub
                End If

                Dim drow As DataRow
                ' Rows.Find looks up the primary key of mdtabVoc, using the vocable number.
                drow = gVF.mdtabVoc.Rows.Find(intVocID)
                If drow Is Nothing Then Exit Sub

                ' Any answer other than Yes cancels. DefaultButton2 makes No the default button.
                If MsgBox(Ty("Möchten Sie diesen Vokabeleintrag unwiderruflich löschen?§00738§"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, Ty("Vokabeleintrag löschen§00739§")) <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If

                gVF.mdtabVoc.Rows.Remove(drow)

                ' Counts and the maximum ID are refreshed after removal, so the next new row is
                ' numbered from the remaining data.
                gVF.CalcNVoc()
                gVF.CalcVocIDMax(gResults)

                'Selection evtl anpassen:
                mSelection.Remove(intVocID)

                gStatus.Show()

                'redimension Startvariables of this Form
                SetVsbNumMinMaxLarge()
            Catch ex As Exception

            End Try

        End If
        ' If the deleted row was the one being edited, its buffered edit state is discarded.
        If e.Row.Index = mVirtualDgvVoc.mintRowInEdit Then
            mVirtualDgvVoc.RowValidated()
        End If
    End Sub
#End Region
#Region " FormEvents with VB.Net41 gestuetzten Code "
    ''' <summary>
    ''' Activated fires every time the form gains focus. The flag makes ActivateForm run only on the
    ''' first activation.
    ''' </summary>
    Private Sub frmDBEdit_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True
        ActivateForm()
    End Sub
    Private Sub frmDBEdit_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close started by the user is cancelled and routed through the OK menu handler instead.
        If UserIsClosing(Me, e) Then
            mmuOK_Click(Nothing, Nothing)
            e.Cancel = True
        End If
    End Sub
    Friend Sub frmDBEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub
    Friend Sub frmDBEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub
    Friend Sub frmDBEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub
    Private Sub frmDBEdit_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        If ExitLayout() Then Exit Sub
        If Not LayoutAffectsControl(e, Me) Then Exit Sub

        ' A form in Normal state is maximized and this pass ends, because the resize raises a new
        ' layout pass that does the actual placing.
        If WindowState = FormWindowState.Normal Then
            WindowState = FormWindowState.Maximized
            Exit Sub
        End If

        Dim intGap As Integer
        intGap = Pix(0)


        FocusSetAway()

        ' With tabs at the top, the command buttons sit in the tab header row at the right.
        ' Otherwise they sit at the bottom edge, below the tab control.
        If tabEdit.Alignment = TabAlignment.Top Then
            tabEdit.SetBounds(Pix(0), Pix(1), Me.ClientRectangle.Width, Me.ClientRectangle.Height - Pix(1))
            cmdSettings.SetBounds(tabEdit.Left + tabEdit.Width - cmdSettings.Width, tabEdit.Top - Pix(1), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        Else
            tabEdit.SetBounds(Pix(0), Pix(0), Me.ClientRectangle.Width, Me.ClientRectangle.Height - intGap - Pix(2))
            cmdSettings.SetBounds(tabEdit.Left + tabEdit.Width - cmdSettings.Width, Me.ClientRectangle.Height - intGap - cmdChange.Height, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        End If

        ' The buttons are chained from right to left, starting at cmdSettings, each overlapping
        ' its right neighbour by Pix(1). Only X and Y change, so sizes stay as designed.
        cmdChange.SetBounds(cmdSettings.Left - cmdChange.Width + Pix(1), cmdSettings.Top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        cmdFilter.SetBounds(cmdChange.Left - cmdFilter.Width + Pix(1), cmdSettings.Top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        cmdSort.SetBounds(cmdFilter.Left - cmdSort.Width + Pix(1), cmdSettings.Top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        cmdView.SetBounds(cmdSort.Left - cmdView.Width + Pix(1), cmdSettings.Top, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

        chkApplyFilter.SetBounds(cmdView.Left - chkApplyFilter.Width, cmdSettings.Top + Pix(2), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

        MousePointerDefault()

    End Sub
    Private Sub frmDBEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OptionsSet(True)
    End Sub

#End Region
#Region "Properties set or get"
    Private Sub SetDisplaySizeFac(ByVal vsngNewFac As Single)
        ' The factor is clamped between msngDISPLAY_SIZE_FAC_MIN and 5, passed to both entries,
        ' and the current vocable is redrawn.
        msngDisplaySizeFac = MinMaxSng(vsngNewFac, msngDISPLAY_SIZE_FAC_MIN, 5!)

        mCurEntry(1).DisplaySizeFac = msngDisplaySizeFac
        mCurEntry(2).DisplaySizeFac = msngDisplaySizeFac
        ShowCurVoc(False, Nothing, 0)
    End Sub

    ''' <summary>
    ''' Clears each section of both sides (1 and 2), but only for sections whose visibility flag is
    ''' set. Hidden sections keep their contents.
    ''' </summary>
    Private Sub ClearFields()
        Dim lngControl As Integer
        For lngControl = 1 To 2
            If mblnVisVok Then
                For i As Integer = 1 To mintNVokControl(lngControl)
                    txtVokSep(lngControl, i).Text = ""
                    rtfVok(lngControl, i).Rtf = ""
                Next i

            End If
            If mblnVisAdd Then
                For i As Integer = 1 To mintNAddControl(lngControl)
                    txtAddSep(lngControl, i).Text = ""
                    rtfAdd(lngControl, i).Rtf = ""
                Next i

            End If
            If mblnVisMed Then
                ' The media section always has exactly the five text boxes at indices 0 to 4.
                For i As Integer = 0 To 4
                    txtMed(lngControl, i).Text = ""
                Next i

            End If
            If mblnVisView Then
                mVPView(lngControl).ClearPrin()
                mViewCache(lngControl).ClearText()
                picView(lngControl).Invalidate()
            End If
        Next

        If mblnVisTab Then
            For j As Integer = 1 To mintNTabControl
                If cboCatEntry(j).Visible Then cboCatEntry(j).Text = ""
            Next j

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the entry page from top to bottom. lngYD is the running top and lngHD is the height
    ''' still free inside lblShpBorders. Each visible section takes its share, and a section that no
    ''' longer fits has its checkbox cleared.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShow.Click
        Dim lngLett As Integer
        Dim lngControl As Integer

        FocusSetAway()

        mCurEntry(1).VEntry = Nothing
        mCurEntry(2).VEntry = Nothing


        ' Layout is suspended during the many SetBounds calls and resumed at the end of this
        ' method.
        tpgEntry.SuspendLayout()

        Dim lngDeltaXY As Integer
        lngDeltaXY = Pix(6)

        Dim lngDeltaRight As Integer
        lngDeltaRight = Pix(2)

        Dim lngLTextInTextFields As Integer
        Dim lngRightAdd As Integer
        Dim lngLeftTab As Integer

        ' The ToSho values give the number of text lines to show in the vocabulary, additional and
        ' tab sections.
        lngLTextInTextFields = mTxtVokLines.ToSho
        lngRightAdd = mTxtAddLines.ToSho
        lngLeftTab = mTxtTabLines.ToSho

        Dim LngDeltaYSearch As Integer
        LngDeltaYSearch = Pix(0)
        ' The search panel's height is reserved at the bottom when it is enabled.
        If BlnOfChk(chkSearch) Then LngDeltaYSearch += f3dSearch.Height

        Dim lngDeltaXTab As Integer
        If BlnOfChk(chkTab) Then
            ' The tab panel height is the first combo's Top plus one line per combo row, plus
            ' Pix(4). Example: Top 20, 2 lines, combo height 21, gap 3 and Pix(2)=2, Pix(4)=4 give
            ' 20 + 2*26 + 4 = 76.
            lngDeltaXTab = cboCatEntry(1).Top + lngLeftTab * (cboCatEntry(1).Height + mintRTF_GAP_px + Pix(2)) + Pix(4)
        End If

        'Edit-Fenster als zentrale Eingabestelle:

        Dim lngYDM As Integer
        Dim lngXLift As Integer

        Dim lngXVok As Integer
        Dim lngYVok As Integer
        Dim lngHVok As Integer

        Dim lngX2 As Integer
        Dim lngX3 As Integer

        Dim lngYA As Integer

        Dim lngYD As Integer
        Dim lngHD As Integer
        Dim lngHView As Integer

        Dim lngY As Integer

        Dim lngMaxX As Integer

        Dim lngW As Integer
        Dim lngLettYSearch As Integer
        Dim lngHTxtMin As Integer 'H einer RTFBox 1 Letter
        Dim lngN As Integer
        Dim lngiTab As Integer

        lngXLift = vsbNum.Left
        ' The border label is stretched up to the top while its bottom edge stays at lngYDM.
        lngYDM = lblShpBorders.Top + lblShpBorders.Height
        lblShpBorders.Top = Pix(0)
        lblShpBorders.Height = lngYDM - lblShpBorders.Top

        'Init:
        lngXVok = lblShpBorders.Left
        lngYVok = lblShpBorders.Top
        lngMaxX = lblShpBorders.Width - Pix(1) 'Lift

        lngHVok = lblShpBorders.Height
        ' The vocabulary area starts below the f3dEdit header strip and loses that strip's height.
        lngYVok = lngYVok + f3dEdit.Height
        lngHVok = lngHVok - f3dEdit.Height
        f3dEdit.SetBounds(f3dEdit.Left, lblShpBorders.Top, lngXLift - lngXVok + Pix(1), f3dEdit.Height)
        lngiTab = 0
        ' Height of a one-line rich text box, scaled by msngRTFHeightFac and rounded half up.
        ' Example: 24 * 1.3 = 31.2, plus 0.5 gives 31.7, so Int yields 31.
        lngHTxtMin = CInt(Int(Pix(24) * msngRTFHeightFac + 0.5))

        lngYA = rtfVok(1, 1).Top + lngLTextInTextFields * (lngHTxtMin + mintRTF_GAP_px) + Pix(4)
        ' Leaves at least Pix(6) of the vocabulary area for the sections below.
        If lngYA > (lngHVok - Pix(6)) Then lngYA = lngHVok - Pix(6)

        If Not BlnOfChk(chkVok1) Then
            lngYA = lngDeltaXY
        Else
            ' The two vocabulary panels are stacked when the layout option is 2, or when it is 1
            ' and media and additional are not both shown. Otherwise they sit side by side.
            If gWinOpt.mshoEditLayoutVok = 2 Or _
                (gWinOpt.mshoEditLayoutVok = 1 And Not (BlnOfChk(chkMed1) And BlnOfChk(chkAdd1))) Then

                lngX2 = lngMaxX
                ' When stacked, each panel gets at most half the usable height.
                If 2 * lngYA > lngHVok - Pix(6) Then lngYA = (lngHVok - Pix(6)) \ 2

                MoveF3d(f3dVok1, lngXVok, lngYVok, lngX2, lngYA)

                MoveF3d(f3dVok2, lngXVok, lngYVok + f3dVok1.Height - Pix(2), lngX2, lngYA)
                ' MoveF3d can reduce the heights by reference, so the used height is read back
                ' from the panels and the Pix(4) overlap is subtracted.
                lngYA = f3dVok1.Height + f3dVok2.Height - Pix(4)

            Else
                ' Half the width plus half the overlap. Example: lngMaxX 600 and lngDeltaRight 2
                ' give 301, so the second panel starts at 299 and the two overlap by 2.
                lngX3 = CInt((lngMaxX / 2) + (lngDeltaRight / 2))
                MoveF3d(f3dVok1, lngXVok, lngYVok, lngX3, lngYA)

                MoveF3d(f3dVok2, lngXVok + lngX3 - lngDeltaRight, lngYVok, lngX3, lngYA)
                lngYA = f3dVok2.Height - Pix(2)
            End If
            ' Tab order runs through each side's label box then rich box. lngiTab keeps counting
            ' into the additional section.
            For lngControl = 1 To 2
                For lngLett = 1 To mintNVokControl(lngControl)
                    txtVokSep(lngControl, lngLett).TabIndex = lngiTab
                    lngiTab += 1
                    rtfVok(lngControl, lngLett).TabIndex = lngiTab
                    lngiTab += 1
                Next lngLett
            Next lngControl

        End If
        lngYD = lngYVok + lngYA
        lngHD = lngHVok - lngYA

        lngX3 = CInt((lngMaxX / 2) + (lngDeltaRight / 2))

        ' The additional panel height comes from its line count plus Pix(25), capped so Pix(8) of
        ' the remaining height stays free.
        lngY = rtfAdd(1, 1).Top + lngRightAdd * (lngHTxtMin + mintRTF_GAP_px) + Pix(25)

        If lngY > (lngHD - Pix(8)) Then lngY = lngHD - Pix(8)

        lngN = Pix(2)
        If BlnOfChk(chkAdd1) Then
            MoveF3d(f3dAdd1, lngXVok, lngYD, lngX3, lngY)
            MoveF3d(f3dAdd2, lngXVok + lngX3 - lngDeltaRight, lngYD, lngX3, lngY)
            For lngControl = 1 To 2
                For lngLett = 1 To mintNAddControl(lngControl)
                    txtAddSep(lngControl, lngLett).TabIndex = lngiTab
                    lngiTab += 1
                    rtfAdd(lngControl, lngLett).TabIndex = lngiTab
                    lngiTab += 1
                Next lngLett
            Next lngControl

            ' The running top moves to the panel's bottom minus the lngN overlap, and the free
            ' height is recomputed against lblShpBorders.
            lngYD = f3dAdd1.Top + f3dAdd1.Height - lngN
            lngHD = lblShpBorders.Height - (lngYD - lblShpBorders.Top)
        End If

        lngN = Pix(2)
        ' If the media panel's height no longer fits, its checkbox is cleared. mintChanging is
        ' raised around SetChk for the duration of that change.
        If lngHD < f3dMed1.Height Then
            mintChanging = mintChanging + 1
            SetChk(chkMed1, False)
            mintChanging = mintChanging - 1
        End If

        If BlnOfChk(chkMed1) Then
            MoveF3d(f3dMed1, lngXVok, lngYD, lngX3, f3dMed1.Height)
            MoveF3d(f3dMed2, lngXVok + lngX3 - lngDeltaRight, lngYD, lngX3, f3dMed2.Height)

            lngYD = f3dMed1.Top + f3dMed1.Height - lngN
            lngHD = lblShpBorders.Height - (lngYD - lblShpBorders.Top)
        End If

        ' The view panels get whatever is left after the search and tab reservations. They are
        ' hidden when less than Pix(16) plus both insets remains.
        lngHView = lngHD - LngDeltaYSearch - lngDeltaXTab
        If lngHView < Pix(16) + 2 * mintInsetY_Px Then
            mintChanging = mintChanging + 1
            SetChk(chkView1, False)
            mintChanging = mintChanging - 1
        End If

        lngN = Pix(2)
        If BlnOfChk(chkView1) Then
            MoveF3d(f3dView1, lngXVok, lngYD, lngX3, lngHView)
            MoveF3d(f3dView2, lngXVok + lngX3 - lngDeltaRight, lngYD, lngX3, lngHView)

            lngYD = f3dView1.Top + f3dView1.Height - lngN
            lngHD = lblShpBorders.Height - (lngYD - lblShpBorders.Top)
        End If

        'MoveF3d vorher:
        If lngHD < cboCatEntry(1).Top + 1 * (cboCatEntry(1).Height + mintRTF_GAP_px + Pix(2)) + Pix(4) Then
            mintChanging = mintChanging + 1
            SetChk(chkTab, False)
            mintChanging = mintChanging - 1
        End If
        If BlnOfChk(chkTab) Then
            ' The tab panel spans the full width instead of half.
            MoveF3d(f3dTab, lngXVok, lngYD, lngMaxX, lngDeltaXTab)
        End If

        If BlnOfChk(chkTab) Then
            lngYD = f3dTab.Top + f3dTab.Height - lngN

            lngHD = lblShpBorders.Height - (lngYD - lblShpBorders.Top)
        End If

        'MoveF3d vorher:
        If lngHD < f3dSearch.Height Then
            mintChanging = mintChanging + 1
            SetChk(chkSearch, False)
            mintChanging = mintChanging - 1
        End If

        If BlnOfChk(chkSearch) Then
            ' The search panel is anchored to the bottom of the area at lngYDM, not to the running
            ' top.
            f3dSearch.SetBounds(lngXVok, lngYDM - f3dSearch.Height - Pix(1), _
                    lngXLift - lngXVok, f3dSearch.Height)
            f3dSearchOpt.Left = f3dSearch.Width - f3dSearchOpt.Width

            ' When more than Pix(48) is free, 40% of it, at most Pix(120), goes to the font combos
            ' and the rest to the search box. Example: 400 free with Pix(120)=120 gives 120 and
            ' 280.
            lngW = f3dSearchOpt.Left - txtSearch.Left - 2 * Pix(7)
            If lngW > Pix(48) Then
                lngLettYSearch = MinInt(CInt(lngW * 0.4), Pix(120))
                txtSearch.Width = lngW - lngLettYSearch

                cboSearchFont.SetBounds(txtSearch.Left + txtSearch.Width + Pix(7), cboSearchFont.Top, _
                    lngLettYSearch, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)

                ' The replace and special-character boxes take the search box width. The
                ' replace-font and direction combos align with the search font combo.
                txtReplace.Width = txtSearch.Width

                cboReplaceFont.SetBounds(cboSearchFont.Left, cboReplaceFont.Top, _
                    cboSearchFont.Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                cboSpecialChar.Width = txtSearch.Width
                cboSearchDirec.SetBounds(cboSearchFont.Left, cboSearchDirec.Top, _
                    cboSearchFont.Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
            End If

            lngYD = lngYD + (f3dSearch.Height - lngDeltaXY)

        End If

        ' Visibility flags are taken from the checkboxes after all fit checks, and ClearFields
        ' uses these flags later.
        mblnVisVok = BlnOfChk(chkVok1)
        mblnVisAdd = BlnOfChk(chkAdd1)
        mblnVisMed = BlnOfChk(chkMed1)
        mblnVisView = BlnOfChk(chkView1)

        ' The frames are made visible first, then each entry is configured for the chosen
        ' sections.
        f3dEdit.Visible = True 'zuerst die Rahmen sichtbar:

        For lngControl = 1 To 2
            f3dVok(lngControl).Visible = mblnVisVok
            f3dAdd(lngControl).Visible = mblnVisAdd
            f3dMed(lngControl).Visible = mblnVisMed
            f3dView(lngControl).Visible = mblnVisView
        Next
        f3dTab.Visible = BlnOfChk(chkTab)
        f3dSearch.Visible = BlnOfChk(chkSearch)

        'dann die anderen Quellen alle:
        For lngControl = 1 To 2
            mCurEntry(lngControl).SetDisplay(msngDisplaySizeFac, _
                mblnVisVok, mblnVisAdd, mblnVisMed, _
                mintNVokControl(lngControl), mintNAddControl(lngControl), _
                mintNMedControl)
        Next lngControl

        ShowCurVoc(False, Nothing, 0)

        tpgEntry.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Copies appearance and behaviour from a model box onto another box and empties it.
    ''' HideSelection is always False, so the selection stays visible without focus.
    ''' </summary>
    Private Shared Sub InitializeRtf(ByVal rtfNew As System.Windows.Forms.RichTextBox, ByVal rtfModel As System.Windows.Forms.RichTextBox)
        With rtfNew
            .BackColor = rtfModel.BackColor
            .AllowDrop = rtfModel.AllowDrop
            .BorderStyle = rtfModel.BorderStyle
            .DetectUrls = rtfModel.DetectUrls
            .EnableAutoDragDrop = rtfModel.EnableAutoDragDrop
            .Font = rtfModel.Font
            .ForeColor = rtfModel.ForeColor
            .HideSelection = False
            .Multiline = rtfModel.Multiline
            .ScrollBars = rtfModel.ScrollBars
            .Size = rtfModel.Size
            .Text = ""
        End With
    End Sub
    ''' <summary>
    ''' Copies the model text box's look, size and multiline settings, and leaves the new box empty.
    ''' </summary>
    Private Shared Sub InitializeTxt(ByVal txtNew As System.Windows.Forms.TextBox, ByVal txtModel As System.Windows.Forms.TextBox)
        With txtNew
            .AcceptsReturn = txtModel.AcceptsReturn
            .AllowDrop = txtModel.AllowDrop
            .BackColor = txtModel.BackColor
            .BorderStyle = txtModel.BorderStyle
            .Font = txtModel.Font
            .ForeColor = txtModel.ForeColor
            .Multiline = txtModel.Multiline
            .ScrollBars = txtModel.ScrollBars
            .Size = txtModel.Size
            .Text = ""
        End With
    End Sub
    ''' <summary>
    ''' Copies the model label's colours, border, font and size, with empty text.
    ''' </summary>
    Private Shared Sub InitializeLbl(ByVal lblNew As System.Windows.Forms.Label, ByVal lblModel As System.Windows.Forms.Label)
        With lblNew
            .BackColor = lblModel.BackColor
            .BorderStyle = lblModel.BorderStyle
            .Font = lblModel.Font
            .ForeColor = lblModel.ForeColor
            .Size = lblModel.Size
            .Text = ""
        End With
    End Sub
    ''' <summary>
    ''' Copies the model combo's look, drop-down style and auto-complete settings, with empty text.
    ''' </summary>
    Private Shared Sub InitializeCbo(ByVal cboNew As System.Windows.Forms.ComboBox, ByVal cboModel As System.Windows.Forms.ComboBox)
        With cboNew
            .BackColor = cboModel.BackColor
            .Cursor = cboModel.Cursor
            .DropDownStyle = cboModel.DropDownStyle
            .Font = cboModel.Font
            .ForeColor = cboModel.ForeColor
            .Size = cboModel.Size
            .Text = ""
            .AutoCompleteSource = cboModel.AutoCompleteSource
            .AutoCompleteMode = cboModel.AutoCompleteMode
        End With
    End Sub
#End Region
#Region "Methods"

    ''' <summary>
    ''' Positions a section panel. The height is first clamped so the panel ends at the bottom of
    ''' lblShpBorders, and because it is passed by reference callers read the clamped value.
    ''' Example: borders 0 to 500, top 450, height 100 becomes 50.
    ''' </summary>
    Private Sub MoveF3d(ByVal f3d As System.Windows.Forms.Panel, _
            ByVal vintFL_Px As Integer, ByVal vintFT_Px As Integer, ByVal vintFW_Px As Integer, _
            ByRef rintFH_Px As Integer)
        Try
            rintFH_Px = MinInt(rintFH_Px, lblShpBorders.Top + lblShpBorders.Height - vintFT_Px)
            ' Dispatches by object identity to the section-specific mover, passing 1 or 2 for the
            ' side. Any other panel only gets the height clamp.
            If f3d Is f3dVok1 Then
                MoveF3dVok(1, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dVok2 Then
                MoveF3dVok(2, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dAdd1 Then
                MoveF3dAdd(1, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dAdd2 Then
                MoveF3dAdd(2, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dView1 Then
                MoveF3dView(1, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dView2 Then
                MoveF3dView(2, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dMed1 Then
                MoveF3dMed(1, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dMed2 Then
                MoveF3dMed(2, vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dTab Then
                MoveF3dTab(vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            ElseIf f3d Is f3dSearch Then
                MoveF3dSearch(vintFL_Px, vintFT_Px, vintFW_Px, rintFH_Px)
            End If
        Catch ex As Exception
            'handle error
        End Try
    End Sub

#End Region
End Class
