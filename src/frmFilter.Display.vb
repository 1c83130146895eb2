' Shows and lays out the filter form in one of two modes, the criteria grid or the chapter
' directory, and keeps the mode buttons, frames and title in step with the current mode.
' ShowElements is the central switch: the checkbox handlers call it again with the stored
' mblnShowingCrit and then rebuild the directory through RefreshChapDir, unless mblnChanging is
' set. The chapter directory is drawn by mChapDirs into picChapDir from the Paint handler, and a
' scrollbar change only invalidates the picture so that drawing happens in that handler.
' FilterRangeCalc scans every vocabulary row in gVF.mdtabVoc once, fills the mRange accumulators
' and writes a readable range text into each row of mdtabFilter. Several handlers do nothing until
' mblnInitializeDone is set, and dgvFilter_CellEnter shows syntax help for the focused cell.
Partial Friend Class frmFilter
    Inherits System.Windows.Forms.Form
    '
    '

    '
    Private Sub MovePicAndVsbChapDir()
        ' intTop becomes the lowest bottom edge of the three option frames plus a 4-pixel gap, and
        ' intHei is the space left in f3dChapDir below it, never less than 8 pixels.
        Dim intTop, intHei As Integer
        '
        intTop = Pix(0)
        ' Bottom is Top plus Height whether or not the frame is visible. Example: bottoms 40, 72
        ' and 55 give intTop 76; a directory height of 300 then leaves 224, while a height of 60
        ' gives -16, which is raised to Pix(8).
        intTop = MaxInt(intTop, Me.f3dFurtherFilter1.Bottom)
        intTop = MaxInt(intTop, Me.f3dFurtherFilter2.Bottom)
        intTop = MaxInt(intTop, Me.f3dChapter.Bottom)
        intTop += Pix(4)
        '
        intHei = MaxInt(Me.f3dChapDir.Height - intTop, Pix(8))
        '
        Me.picChapDir.SetBounds(Me.picChapDir.Left, intTop, Me.picChapDir.Width, intHei)
        ' The scrollbar gets the same top and height as the picture, so the two stay side by side.
        Me.vsbChapDir.SetBounds(Me.vsbChapDir.Left, intTop, Me.vsbChapDir.Width, intHei)
        '
    End Sub

    '
    Private Shared Function TableOfFT(ByVal veintFieldType As genuFT _
                                      , ByVal vstrFieldName As String _
                                      ) As String
        '
        Select Case veintFieldType
            '
            Case genuFT.RefCont
                ' For RefCont the field name itself is returned as the table name; every other
                ' field type maps to "Voc".
                TableOfFT = vstrFieldName
                '
            Case Else
                TableOfFT = "Voc"
                '
        End Select
        '
    End Function

    '
    Private Shared Function VarTypeOfFT(ByVal veintFieldType As genuFT) As menuVarType
        '
        Select Case veintFieldType
            '
            Case genuFT.TutBox, genuFT.Value, genuFT.Book, genuFT.Units, genuFT.VocID, genuFT.Sort, genuFT.Filter, genuFT.SelRef
                ' Integer-valued field types. Any type not named in the three cases falls through
                ' to Str.
                VarTypeOfFT = menuVarType.Int
                '
            Case genuFT.DateCreated, genuFT.DateChanged
                ' Only the two stored date columns map to Dtm.
                VarTypeOfFT = menuVarType.Dtm
                '
            Case genuFT.LastLearned, genuFT.FirstLearned, genuFT.Age, genuFT.SelNum
                ' The learning times, Age and SelNum are treated as Single values.
                VarTypeOfFT = menuVarType.Sng
                '
            Case Else
                ' Every remaining type, for example VocEntry and VocCapt, is a string.
                VarTypeOfFT = menuVarType.Str
                '
        End Select
        '
    End Function

    '
    Private Sub ShowElements(ByVal vblnForCrit As Boolean)
        '
        Me.SuspendLayout()
        '
        ' When vblnShowChange then only change controls are shown
        '
        Dim blnShowChange As Boolean = mblnCall_ShowChange
        ' Change mode always shows the criteria panel, whatever the caller passed in.
        ' blnShowChange keeps the flag for the change controls shown at the end.
        If mblnCall_ShowChange Then vblnForCrit = True
        '
        ' Never show cheat button:
        '
        Me.cmdCheat.Visible = False
        '
        ' Crit or chapter directories:
        '
        mblnShowingCrit = vblnForCrit

        ' Exactly one of the two panels is visible. mblnShowingCrit stores the mode so the
        ' checkbox handlers can rebuild the same view.
        Me.f3dCrit.Visible = vblnForCrit
        Me.f3dChapDir.Visible = Not vblnForCrit
        '
        If vblnForCrit Then
            ' Raising the visible panel puts it above the hidden one in the z-order where they
            ' overlap.
            f3dCrit.BringToFront()
        Else
            f3dChapDir.BringToFront()
        End If
        '
        If vblnForCrit Then
            ' The title is set from the mode after any change-mode override has been applied.
            SetFrmTitle(Me, Ty("Datenbankauswahl§06395§"))
        Else
            SetFrmTitle(Me, Ty("Kapitelauswahl§06396§"))
        End If
        '
        Me.cmdOptions.Visible = (Not vblnForCrit) And (gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Expert)
        '
        Me.chkFilterCount.Visible = vblnForCrit
        ' The count button appears only in criteria mode, and only while chkFilterCount is
        ' unchecked.
        Me.cmdFilterCount.Visible = (vblnForCrit And Not BlnOfChk(Me.chkFilterCount))
        '
        If vblnForCrit Then
            ' Any exception from selecting the cell or moving focus is caught here, so the button
            ' colours and layout below are still applied.
            Try
                If Me.dgvFilter.RowCount > 0 Then
                    ' When the grid has rows, the value column of the first row is selected so
                    ' that input goes straight into a criterion.
                    Me.dgvFilter.CurrentCell = Me.dgvFilter.Rows(0).Cells(mstrCOL_STR_VALUE)
                End If
                '
                SecureSetFocus(Me.dgvFilter)
            Catch ex As Exception

            End Try
            '
            Me.cmdChapDir.BackColor = gColors(clsColors.menuType.SystemControl)
            ' Highlight colours mark the button of the active mode, and the other mode button gets
            ' the normal control colours.
            Me.cmdChapDir.ForeColor = gColors(clsColors.menuType.SystemControlText)
            '
            Me.cmdCrit.BackColor = gColors(clsColors.menuType.SystemHighlight)
            Me.cmdCrit.ForeColor = gColors(clsColors.menuType.SystemHighlightText)
            '
            Me.cmdChapDir.SendToBack()
            ' The inactive buttons are sent back so the highlighted one, which overlaps its
            ' neighbours by 4 pixels, is drawn over them.
            Me.cmdTutor.SendToBack()
            '
        Else
            '
            SecureSetFocus(Me.picChapDir)
            '
            Me.cmdChapDir.BackColor = gColors(clsColors.menuType.SystemHighlight)
            Me.cmdChapDir.ForeColor = gColors(clsColors.menuType.SystemHighlightText)
            '
            Me.cmdCrit.BackColor = gColors(clsColors.menuType.SystemControl)
            Me.cmdCrit.ForeColor = gColors(clsColors.menuType.SystemControlText)
            '
            Me.cmdCrit.SendToBack()
            ' This is the same z-order rule as in criteria mode, here with the criteria button as
            ' the inactive one.
            Me.cmdTutor.SendToBack()
        End If
        '
        Me.cmdCrit.Visible = (gWinOpt.UserLevel = clsWinOpt.menuUserLevel.Expert)
        ' cmdCrit is shown only at the Expert user level; the layout below only positions it.
        Me.cmdChapDir.Visible = True
        ' There are three button layouts. From the frame, Tutor, ChapDir and Crit sit in a row.
        ' Outside change mode, ChapDir takes Tutor's place. In change mode only Crit is left, at
        ' Tutor's place.
        If meintCall_Client = menuClient.Frame Then
            Me.cmdTutor.Visible = True
            Me.cmdChapDir.Visible = True
            ' Each button starts 4 pixels left of the previous one's right edge. Example:
            ' cmdTutor.Right = 100 puts cmdChapDir.Left at 96.
            Me.cmdChapDir.Left = cmdTutor.Right - Pix(4)
            Me.cmdCrit.Left = cmdChapDir.Right - Pix(4)
        ElseIf Not mblnCall_ShowChange Then
            Me.cmdTutor.Visible = False
            Me.cmdChapDir.Visible = True
            ' cmdTutor is hidden but still serves as the left anchor of the button row.
            Me.cmdChapDir.Left = cmdTutor.Left
            Me.cmdCrit.Left = cmdChapDir.Right - Pix(4)
        Else
            Me.cmdTutor.Visible = False
            Me.cmdChapDir.Visible = False
            ' Change mode hides both directory-related buttons.
            Me.cmdCrit.Left = cmdTutor.Left
        End If
        '
        Me.f3dChapter.Visible = BlnOfChk(Me.chkShowChapter) And Not vblnForCrit
        '
        If Not vblnForCrit Then
            ' At most one further-filter frame shows, chosen by mintFiltFurtherFilter being 0 or
            ' 1; any other value hides both. In criteria mode these frames keep their current
            ' visibility.
            Me.f3dFurtherFilter2.Visible = (BlnOfChk(chkShowFilter) And (gWinOpt.mintFiltFurtherFilter = 0))
            Me.f3dFurtherFilter1.Visible = (BlnOfChk(chkShowFilter) And (gWinOpt.mintFiltFurtherFilter = 1))
        End If
        '
        Me.cmdChangeReset.Visible = blnShowChange
        ' The reset button and the change frame are visible only in change mode.
        Me.f3dChange.Visible = blnShowChange
        '
        Me.ResumeLayout()
        '
    End Sub

    '
    Friend Sub CloseForm()

        ' Closing is left entirely to HideForm.
        HideForm()

        '
    End Sub

    '
    Private Sub picChapDir_Paint(ByVal sender As Object _
                                 , ByVal e As System.Windows.Forms.PaintEventArgs _
                                 ) Handles picChapDir.Paint
        '
        If mChapDirs.blnMade Then
            ' Drawing is left to mChapDirs with the paint Graphics and the shared global state,
            ' and is skipped until the directory has been built (blnMade).
            mChapDirs.Show(e.Graphics _
                           , gDirStyles _
                           , False _
                           , False _
                           , mblnCalcAnew _
                           , mblnChanging _
                           , lblSel _
                           , gWinOpt _
                           , gVF _
                           , gResults _
                           )
            ' ChapDirShowCount(1) runs after each paint of a built directory.
            ChapDirShowCount(1)
        End If
        '
    End Sub

    '
    Private Sub lblSel_TextChanged(ByVal sender As Object _
                                   , ByVal e As System.EventArgs _
                                   ) Handles lblSel.TextChanged
        '
        Me.lblSelCapt2.Text = SingOrPl(Ty("Vokabel§01603§"), Ty("Vokabeln§01604§"), CultSng(Me.lblSel.Text, 0.0F))
        '
        If Me.cboLimitCrit.SelectedIndex = 0 Then
            '
            mTxtLimit.FromSng(CultSng(Me.lblSel.Text, 0.0F), True)
            '
        End If
        '
    End Sub

    '
    Private Sub cmdOptions_Click(ByVal sender As System.Object _
                                 , ByVal e As System.EventArgs _
                                 ) Handles cmdOptions.Click
        '
        gfrmFrame.ShowWithCmdGen(frmFilterOpt, genuForm.FilterOpt)
        ' The hourglass is set after the options call returns, before the options are applied and
        ' the directory is rebuilt with both flags True.
        MousePointerHourglass()
        '
        ExecOptions()
        '
        RefreshChapDir(True, True)
        '
    End Sub

    '
    Private Sub picChapDir_MouseLeave(ByVal sender As Object _
                                      , ByVal e As System.EventArgs _
                                      ) Handles picChapDir.MouseLeave
        '
        If mChapDirs.blnMade Then
            ' The mouse-leave event is forwarded only once the directory exists, together with the
            ' statistics-side option and the directory styles.
            mChapDirs.pic_MouseLeave(picChapDir, gWinOpt.mblnFiltStatsLeft, gDirStyles)
        End If
        '
    End Sub

    '
    Private Sub MoveFilterCmdAndHelp()
        '
    End Sub

    '
    Private Sub vsbChapDir_ValueChanged(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs _
                                        ) Handles vsbChapDir.ValueChanged
        ' Events raised before initialization finishes, such as the scrollbar value being set
        ' during setup, are ignored.
        If Not mblnInitializeDone Then Exit Sub
        '
        If (Not mblnChanging) And (Not mChapDirs.blnShowChapDirRunning) Then
            ' Nothing happens while changes are in progress or while mChapDirs is already showing.
            ' Otherwise the last-line state is cleared and Invalidate queues a Paint, which draws
            ' through picChapDir_Paint.
            mChapDirs.LastLineClear()
            mChapDirs.blnVisible = True
            Me.picChapDir.Invalidate()
        End If
        '
    End Sub

    '
    Private Sub chkShowFilter_CheckedChanged(ByVal sender As System.Object _
                                             , ByVal e As System.EventArgs _
                                             ) Handles chkShowFilter.CheckedChanged
        ' The same initialization guard applies to this handler.
        If Not mblnInitializeDone Then Exit Sub
        '
        Call ShowElements(mblnShowingCrit)
        '
        If Not mblnChanging Then
            ' The directory's open, selection and visibility state is copied into gVFUserOpt
            ' before RefreshChapDir runs.
            SetChapState()
            RefreshChapDir(False, False)
        End If
        '
    End Sub


    '
    Private Sub chkShowMISC_CheckedChanged(ByVal sender As System.Object _
                                           , ByVal e As System.EventArgs _
                                           ) Handles chkShowChapter.CheckedChanged
        ' The same initialization guard applies; this handler calls RefreshChapDir without
        ' SetChapState.
        If Not mblnInitializeDone Then Exit Sub
        '
        Call ShowElements(mblnShowingCrit)
        '
        If Not mblnChanging Then
            RefreshChapDir(False, False)
        End If
        '
    End Sub

    '
    Private Sub SetChapState()
        '
        With gVFUserOpt
            '
            .mstrChapOpen = mChapDirs.strOpen
            ' The three state strings are copied unchanged from mChapDirs into the user options.
            .mstrChapSelect = mChapDirs.strSelect
            .mstrChapVisib = mChapDirs.strVisib
            '
        End With
        '
    End Sub

    '
    Private Sub FilterRangeCalc()
        '
        ' Determining the Range of filter reference fields:
        '
        Dim blnTutBoxStandard(,) As Boolean, strTutBox() As String = {"[wrd]" _
                                                                      , "[phr]" _
                                                                      , "[lin.f]" _
                                                                      , "[lin.c]" _
                                                                      , "[gap]" _
                                                                      , "[sty " _
                                                                      , "[add]" _
                                                                      , gstrSfAdd(AddType.Forw) _
                                                                      , gstrSfAdd(AddType.Rev) _
                                                                      , gstrSfAdd(AddType.Two) _
                                                                      , gstrSfAdd(AddType.Gap) _
                                                                      , gstrSfAdd(AddType.One) _
                                                                      , "[med]" _
                                                                      , gstrSfMed(MedType.Img) _
                                                                      , gstrSfMed(MedType.Aud) _
                                                                      , gstrSfMed(MedType.Move) _
                                                                      , gstrSfMed(MedType.Link) _
                                                                      , gstrSfMed(MedType.Pack)}

        ' These flags record whether any vocabulary has the tutor-box values 0, 99, 255 or 254.
        ' Those values are kept out of the numeric min/max and added as captions at the end.
        Dim blnTutBoxNotSet, blnTutBox99, blnTutBox255, blnTutBox254 _
        As Boolean
        '
        Dim datHelp As System.Data.DataRow, intNr, lngRange, lngRow, lngL, lngLTB _
        , lngTutBoxValue, lngValue, lngUnits, lngBook _
        As Integer
        Dim sngLastLearned, sngMoment, sngNow _
        As Single
        Dim intContentType As genuFT
        Dim strFieldStr, strMin, strMax, strSelection, strEntryPart As String
        Dim sbldErrMsg As System.Text.StringBuilder

        ' Any exception ends the method silently, so the range column may be only partly updated.
        Try
            '
            ReDim blnTutBoxStandard(2, strTutBox.Length() - 1)
            '
            ' blnTutBoxStandard(intLTB, intTBStd) shows whether a specific value is in field:
            '
            For lngRow = 0 To mdtabFilter.Rows.Count - 1
                '
                intContentType = meintFilterRowFT(lngRow)
                '
                If (intContentType = genuFT.VocCapt) _
                    Or (intContentType = genuFT.RefCont) _
                    Or (intContentType = genuFT.SelAttr) Then
                    ' Caption, reference-content and selection-attribute rows get a fixed
                    ' alphabetical text instead of a scanned range.
                    mdtabFilter.Rows(lngRow)(mstrCOL_STR_RANGE) = Ty("A ... Z§01601§")
                End If
                '
            Next
            '
            If Me.mintNRange <= 0 Then Exit Sub
            '
            blnTutBoxNotSet = False
            ' The flags start cleared on every call, so only the current data decides which
            ' captions are added.
            blnTutBox99 = False
            blnTutBox255 = False
            blnTutBox254 = False
            ' mRange is used 1-based, up to mintNRange; each accumulator is reset before the scan.
            For lngRange = 1 To Me.mintNRange
                Me.mRange(lngRange).Reset()
            Next
            '
            sngNow = IntOfDtm(Now)
            ' One pass over all vocabulary rows updates the marker table, every range accumulator
            ' and the special tutor-box flags together.
            For Each datHelp In gVF.mdtabVoc.Rows
                '
                intNr = ObjInt(datHelp("Nr"), 0, 0)
                '
                For lngLTB = 1 To 2
                    '
                    strEntryPart = ObjStr(datHelp(gVF.mstrCOL_STR_ENT(lngLTB)), "", "")
                    '
                    For lngTutBoxValue = 0 To blnTutBoxStandard.GetLength(1) - 1
                        '
                        If Not blnTutBoxStandard(lngLTB, lngTutBoxValue) Then
                            ' The first dimension is sized 0 to 2 so sides 1 and 2 index it
                            ' directly. Once a marker is found for a side it stays True, and InStr
                            ' with binary compare matches case-sensitively.
                            blnTutBoxStandard(lngLTB, lngTutBoxValue) = _
                                InStr(strEntryPart, strTutBox(lngTutBoxValue), CompareMethod.Binary) > 0
                        End If
                    Next
                Next
                '
                sngLastLearned = Int(gResults.sngLastLearned(intNr))
                '
                For lngRange = 1 To Me.mintNRange
                    '
                    With Me.mRange(lngRange)
                        '
                        Select Case .meintFieldType
                            '
                            Case genuFT.Value
                                '
                                lngValue = gResults.bytValue(intNr)
                                ' These field types read their values from gResults by the row's
                                ' Nr, not from a column of the row.
                                .mintIntegerMin = MinInt(.mintIntegerMin, lngValue)
                                .mintIntegerMax = MaxInt(.mintIntegerMax, lngValue)
                                ' Continue For moves on to the next range, skipping the generic
                                ' type handling below.
                                Continue For
                                '
                            Case genuFT.Units
                                '
                                lngUnits = gResults.shoUnits(intNr)
                                ' Units work like Value but read shoUnits.
                                .mintIntegerMin = MinInt(.mintIntegerMin, lngUnits)
                                .mintIntegerMax = MaxInt(.mintIntegerMax, lngUnits)
                                Continue For
                                '
                            Case genuFT.TutBox
                                '
                                lngTutBoxValue = gResults.bytTutBox(intNr)
                                '
                                Select Case lngTutBoxValue
                                    '
                                    Case 0
                                        ' The special values only set flags. Example: boxes 0, 2,
                                        ' 5 and 99 give min 2, max 5, with the not-set and 99
                                        ' flags set.
                                        blnTutBoxNotSet = True
                                    Case 99
                                        blnTutBox99 = True
                                    Case 255
                                        blnTutBox255 = True
                                    Case 254
                                        blnTutBox254 = True
                                    Case Else
                                        ' Only ordinary box values widen the numeric range.
                                        .mintIntegerMin = MinInt(.mintIntegerMin, lngTutBoxValue)
                                        .mintIntegerMax = MaxInt(.mintIntegerMax, lngTutBoxValue)
                                        '
                                End Select
                                Continue For
                                '
                            Case genuFT.LastLearned, genuFT.FirstLearned
                                '
                                If sngLastLearned > 0 Then
                                    ' LastLearned and FirstLearned both use the whole-day
                                    ' last-learned value, and entries with a value of zero or less
                                    ' are left out.
                                    .msngSingleMin = MinSng(.msngSingleMin, sngLastLearned)
                                    .msngSingleMax = MaxSng(.msngSingleMax, sngLastLearned)
                                End If
                                Continue For
                                '
                            Case genuFT.Age
                                '
                                If sngLastLearned > 0 Then
                                    ' Age is days since last learned. Example: now 45000 and last
                                    ' learned 44990 give 10.
                                    .msngSingleMin = MinSng(.msngSingleMin, sngNow - sngLastLearned)
                                    .msngSingleMax = MaxSng(.msngSingleMax, sngNow - sngLastLearned)
                                End If
                                Continue For
                                '
                            Case genuFT.Book
                                '
                                lngBook = gResults.bytBook(intNr)
                                ' Book uses the same integer min/max as Value.
                                .mintIntegerMin = MinInt(.mintIntegerMin, lngBook)
                                .mintIntegerMax = MaxInt(.mintIntegerMax, lngBook)
                                Continue For
                                '
                        End Select
                        '
                        Select Case .meintVarType
                            '
                            Case menuVarType.Int
                                '
                                If IsDBNull(datHelp(.mstrFieldName)) Then Continue For
                                '
                                lngL = ObjInt(datHelp(.mstrFieldName), 0, 0)
                                ' In the generic part, DBNull cells are skipped so they do not
                                ' count as zero.
                                .mintIntegerMin = MinInt(.mintIntegerMin, lngL)
                                .mintIntegerMax = MaxInt(.mintIntegerMax, lngL)
                                '
                            Case menuVarType.Sng
                                '
                                If IsDBNull(datHelp(.mstrFieldName)) Then Continue For
                                '
                                sngMoment = ObjSng(datHelp(.mstrFieldName), 0.0F, 0.0F)
                                ' Single columns widen the Single min/max in the same way.
                                .msngSingleMin = MinSng(.msngSingleMin, sngMoment)
                                .msngSingleMax = MaxSng(.msngSingleMax, sngMoment)
                                '
                            Case menuVarType.Dtm
                                '
                                If IsDBNull(datHelp(.mstrFieldName)) Then Continue For
                                '
                                sngMoment = DblOfDtm(ObjDtm(datHelp(.mstrFieldName)))
                                ' Dates are turned into numbers so they share the Single
                                ' accumulators.
                                .msngSingleMin = MinSng(.msngSingleMin, sngMoment)
                                .msngSingleMax = MaxSng(.msngSingleMax, sngMoment)
                                '
                            Case menuVarType.Str
                                '
                                If Not IsDBNull(datHelp(.mstrFieldName)) Then
                                    strFieldStr = ObjStr(datHelp(.mstrFieldName), "", "")
                                    '
                                    If StrComp(.mstrStrMin, strFieldStr, vbTextCompare) > 0 Then
                                        ' Strings keep their min and max by case-insensitive
                                        ' comparison (vbTextCompare).
                                        .mstrStrMin = strFieldStr
                                    End If
                                    If StrComp(.mstrStrMax, strFieldStr, vbTextCompare) < 0 Then
                                        .mstrStrMax = strFieldStr
                                    End If
                                    '
                                End If
                                '
                        End Select
                        '
                    End With
                Next
            Next

            '
            For lngRow = 0 To mdtabFilter.Rows.Count - 1
                '
                If meintFilterRowFT(lngRow) = genuFT.VocEntry Then
                    '
                    sbldErrMsg = New System.Text.StringBuilder
                    '
                    lngLTB = IIfInt(mstrFilterRowField(lngRow) = "L1", 1, 2)
                    '
                    For lngTutBoxValue = 0 To blnTutBoxStandard.GetLength(1) - 1
                        ' Lists the markers found for this row's side, separated by commas. "L1"
                        ' selects side 1 and any other field name selects side 2.
                        If blnTutBoxStandard(lngLTB, lngTutBoxValue) Then
                            If sbldErrMsg.Length > 0 Then
                                Select Case strTutBox(lngTutBoxValue)
                                    Case "[add]", "[med]"
                                        sbldErrMsg.Append(", ")
                                    Case Else
                                        sbldErrMsg.Append(", ")
                                End Select
                            End If
                            ' Brackets are removed and the style marker gets "...". Example:
                            ' "[phr]" becomes "phr", and "[sty " becomes "sty ...".
                            strSelection = strTutBox(lngTutBoxValue)
                            strSelection = SReplace(strSelection, "[", "")
                            strSelection = SReplace(strSelection, "]", "")
                            If strTutBox(lngTutBoxValue) = "[sty " Then
                                strSelection = strSelection & "..."
                            End If
                            sbldErrMsg.Append(strSelection)
                        End If
                    Next
                    ' This list replaces the range text and is empty when no marker was found.
                    mdtabFilter.Rows(lngRow)(mstrCOL_STR_RANGE) = sbldErrMsg.ToString
                End If

            Next
            '
            For lngRange = 1 To Me.mintNRange
                '
                With Me.mRange(lngRange)
                    '
                    .ClearIfNull()
                    '
                    Select Case .meintVarType
                        ' This is read after ClearIfNull, so it works on the cleared or
                        ' accumulated bounds.
                        Case menuVarType.Int
                            strMin = CultStr(.mintIntegerMin)
                            strMax = CultStr(.mintIntegerMax)
                        Case menuVarType.Sng, menuVarType.Dtm
                            ' Date-like fields are shown as dates by whole day. A minimum of 0 is
                            ' taken to mean nothing was found.
                            If .mstrFieldName = "DateCreated" _
                                Or .mstrFieldName = "DateChanged" _
                                Or .meintFieldType = genuFT.FirstLearned _
                                Or .meintFieldType = genuFT.LastLearned Then
                                '
                                If .msngSingleMin = 0.0 Then
                                    ' Equal bounds make the text below read "= 0".
                                    strMin = "0"
                                    strMax = "0"
                                Else
                                    ' Int drops the fraction, so only the day part is formatted.
                                    strMin = CultStr(DtmOfDbl(Int(.msngSingleMin)), False)
                                    strMax = CultStr(DtmOfDbl(Int(.msngSingleMax)), False)
                                End If
                                '
                            Else
                                '
                                strMin = CultStr(.msngSingleMin)
                                ' Other Single fields such as Age are shown as plain numbers.
                                strMax = CultStr(.msngSingleMax)
                                '
                            End If
                        Case menuVarType.Str
                            ' String bounds are cut to their first five characters for display.
                            strMin = Strings.Left(.mstrStrMin, 5)
                            strMax = Strings.Left(.mstrStrMax, 5)
                    End Select
                    '
                    If strMin = strMax Then
                        ' Equal bounds show as "= x", otherwise as "min ... max". Example: 3 and 3
                        ' give "= 3".
                        strFieldStr = "= " & strMin
                    Else
                        strFieldStr = strMin & " " & Ty("...§01602§") & " " & strMax
                    End If
                    If .meintFieldType = genuFT.TutBox Then
                        ' The not-set caption goes in front, and the 99, 255 and 254 captions are
                        ' appended in that order. Example: "caption(0), 2 ... 5, caption(99)".
                        If blnTutBoxNotSet Then : strFieldStr = clsResults.TutBoxCaption(0) & ", " & strFieldStr
                        End If
                        If blnTutBox99 Then : strFieldStr = strFieldStr & ", " & clsResults.TutBoxCaption(99)
                        End If
                        If blnTutBox255 Then : strFieldStr = strFieldStr & ", " & clsResults.TutBoxCaption(255)
                        End If
                        If blnTutBox254 Then : strFieldStr = strFieldStr & ", " & clsResults.TutBoxCaption(254)
                        End If
                    End If
                    ' Each result is written to the row this range belongs to, through
                    ' mintRowIndex.
                    mdtabFilter.Rows(.mintRowIndex)(mstrCOL_STR_RANGE) = strFieldStr

                End With
            Next
            '
        Catch ex As Exception

        End Try

    End Sub

    '
    Private Sub dgvFilter_CellEnter(ByVal sender As Object _
                                    , ByVal e As System.Windows.Forms.DataGridViewCellEventArgs _
                                    ) Handles dgvFilter.CellEnter
        '
        Dim strH As String, strColName As String
        '
        If (e.ColumnIndex < 0) Or (e.RowIndex < 0) Or (e.RowIndex >= mdtabFilter.Rows.Count) Then
            ' Header cells and rows past the end of the data table clear the help text.
            Me.lblFilterHelp.Text = ""
            Exit Sub
        End If
        '
        strH = " "
        ' The help is chosen first by column name, then by the field type of the row.
        strColName = dgvFilter.Columns(e.ColumnIndex).Name
        '
        If strColName = mstrCOL_STR_VALUE Then
            '
            Select Case meintFilterRowFT(e.RowIndex)
                '
                Case genuFT.Value
                    ' Each case picks the translated syntax help for criteria of that field type;
                    ' the Else branch covers text fields.
                    strH = Ty("Mögliche Eingaben: z.B. 0 | > 50 | <= 80 | 20 - 60 | * (für den gewünschten Wertungsbereich. * für alle)§01605§")
                Case genuFT.LastLearned, genuFT.FirstLearned, genuFT.DateCreated, genuFT.DateChanged
                    strH = Ty("Mögliche Eingaben: z.B. 1.1.2006 - 31.12.2006 | < 25.4.2007 | * (gewünschter Datumsbereich)§01606§")
                Case genuFT.Age
                    strH = Ty("Mögliche Eingaben: z.B. 0 - 7 | > 30 | <= 14 | 31 - 365 | * (gewünschter Bereich von Tagen seit dem letzten Lernen)§01607§")
                Case genuFT.Book
                    strH = Ty("Mögliche Eingaben: 1 | 0 | * (gesetzt | nicht gesetzt | beliebig)§01608§")
                Case genuFT.Units, genuFT.SelRef
                    strH = Ty("Mögliche Eingaben: z.B. 5 | > 10 | <= 7 | 3-17 | * (für den gewünschten Zahlenbereich. * für alle)§01609§")
                Case genuFT.TutBox
                    ' Tx gets the four special tutor-box captions, in the order 0, 99, 255, 254,
                    ' to fill into the template.
                    strH = Tx(Ty("Mögliche Eingaben: z.B. ~1 | 1 | 2 - 4 | ~2 (Vorrat | Fläche 1 | Fläche 2 bis 4 | Gelernt) oder ~3 | ~4 | * (neu eingegeben | ausgeschlossen | beliebig). Alle Eingaben werden durch Zahlen ersetzt.§06397§") _
                              , clsResults.TutBoxCaption(0) _
                              , clsResults.TutBoxCaption(99) _
                              , clsResults.TutBoxCaption(255) _
                              , clsResults.TutBoxCaption(254) _
                              )
                Case genuFT.VocID, genuFT.SelNum
                    strH = Ty("Mögliche Eingaben: z.B. 150 | > 400 | <= 40 | 100 - 199 | * (für den gewünschten Zahlenbereich. * für alle)§01610§")
                Case genuFT.VocEntry
                    strH = Ty("Mögliche Eingaben: z.B. *phr* (Einträge mit Beispielsätzen) | *gap* (Einträge mit Lücken) | *sty x* (Einträge mit Text im Schriftstil x) | *inf* (Einträge mit Lernhilfen) | *med* (Einträge mit Media-Verweisen)§01611§")
                Case Else
                    strH = Ty("Mögliche Eingaben: z.B. b* | *ver* | > 'e' | 'f' - 'gzz' (Text soll mit 'b' beginnen | 'ver' enthalten | alphabetisch hinter 'e' stehen | zwischen 'f' und 'gzz' liegen)§01612§")
            End Select
            '
        ElseIf strColName = mstrCOL_STR_CHANGE Then
            '
            If dgvFilter.Rows(e.RowIndex).Cells(mstrCOL_STR_CHANGE).ReadOnly Then
                ' Read-only change cells get a fixed notice before the field type is checked.
                strH = Ty("(Dieses Feld kann nicht geändert werden)§01613§")
            Else
                Select Case meintFilterRowFT(e.RowIndex)
                    Case genuFT.Value, genuFT.SelNum
                        strH = Ty("Mögliche Eingaben: z.B. = 20 | + 40 | - 10 | * 1.5 | / 2 | * (auf 20 setzen | um 40 erhöhen | um 10 vermindern | mit 1.5 multiplizieren | durch 2 teilen | nicht ändern)§01614§")
                    Case genuFT.LastLearned, genuFT.FirstLearned, genuFT.DateCreated, genuFT.DateChanged
                        strH = Ty("Mögliche Eingaben: z.B. = 14.01.2007 | + 14 | - 30 | * (auf 14.01.2007 setzen | um 14 Tage erhöhen | um 30 Tage vermindern | nicht ändern)§01615§")
                    Case genuFT.Age
                        strH = Ty("Mögliche Eingaben: z.B. = 7 | + 14 | - 30 | * 3 | / 2 | * (auf 7 Tage setzen | um 14 Tage erhöhen | um 30 Tage vermindern | mit 3 multiplizieren | durch 2 teilen | nicht ändern)§01616§")
                    Case genuFT.Units
                        strH = Ty("Mögliche Eingaben: z.B. = 7 | + 2 | - 3 | * 3 | / 2 | * (auf 7 Lektionen setzen | um 2 erhöhen | um 3 vermindern | mit 3 multiplizieren | durch 2 teilen | nicht ändern)§01617§")
                    Case genuFT.Book
                        strH = Ty("Mögliche Eingaben: 1 | 0 | * (setzen | löschen | nicht ändern)§01618§")
                    Case genuFT.SelRef
                        strH = Ty("Mögliche Eingaben: z.B. = 5 | + 3 | - 1 | * 2 | / 2 | * (auf 5 setzen | um 3 erhöhen | um 1 vermindern | mit 2 multiplizieren | durch 2 teilen | nicht ändern)§01619§")
                    Case genuFT.VocID
                        ' VocID always gets the "cannot be changed" text, even when its cell is
                        ' not read-only.
                        strH = Ty("(Dieses Feld kann nicht geändert werden)§01620§")
                    Case Else
                        strH = Ty("Mögliche Eingaben: z.B. 'Abcde' | + 'Defgh' (gesamten Eintrag durch 'Abcde' ersetzen | 'Defgh' hinten anhängen)§01621§")
                End Select
            End If
            '
        Else
            '
            strH = Ty("(In dieser Spalte sind keine Eingaben möglich!)§01622§")
            '
        End If
        '
        Me.lblFilterHelp.Text = strH
        '
    End Sub

End Class
