' Actions of the database editing form: adding an entry, saving a category value of the current
' entry, rebuilding the virtual entry grid and the three category grids, filling the category
' combo boxes, and handing over to the dictionary and media forms. RefreshDgvVoc resets the entry
' grid, recalculates the fields and refreshes the combos. It then builds one grid column per
' braced item of the column setting, fills and sorts mSelection, and sets RowCount for the grid to
' fetch rows. Before another form takes over, options are read back with OptionsGet and
' mintCurVocID is set to -1. mintChanging is raised while controls are changed by code.
Imports System.Windows.Forms.DataGridView
Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form

#Region "Actions"
    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    'actions
    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

    Friend Function AddEntry(ByVal vblnCopyCurEntry As Boolean, ByVal vblnCopyCurCat As Boolean) As Integer
        ' Returns the new entry's ID, or -1 when new entries are not allowed or any step throws.
        Dim rowVoc As DataRow = Nothing
        Dim intNewVocID As Integer
        Dim intPrimSec As Integer
        Dim intAddEntry As Integer = -1

        Try
            If Not gAccess.AllowsNewEntry(gVF.mdtabVoc, True) Then Return intAddEntry

            ' The new ID is one more than the freshly recalculated maximum; e.g. with the highest
            ' Nr at 57 the new row gets 58.
            gVF.CalcVocIDMax(gResults)
            intNewVocID = gVF.mintVocIDMax + 1
            rowVoc = gVF.mdtabVoc.NewRow
            rowVoc.Item("Nr") = intNewVocID
            'add new record to table
            gVF.mdtabVoc.Rows.Add(rowVoc)
            ' The row is already in the table when SaveShared runs, before captions or copied
            ' values are set.
            SaveShared(rowVoc, True)

            ' MaxInt keeps the stored maximum from ever dropping below a value it already held.
            gVF.mintVocIDMax = MaxInt(gVF.mintVocIDMax, intNewVocID)
            gVF.mintNVoc += 1

            'leave captions empty
            For intPrimSec = 1 To 2
                ' For intPrimSec 1 and 2, each entry column starts with the empty-entry text for
                ' that side's style. Copied values below then overwrite it.
                rowVoc.Item(gVF.mstrCOL_STR_ENT(intPrimSec)) = clsVEntry.EmptyEntryText(gVF.PreStyOfLang(intPrimSec, True))
            Next intPrimSec

            Dim aColumn As DataColumn
            ' Copying needs a positive current ID and at least one flag. Entry-type columns follow
            ' vblnCopyCurEntry, the four category types follow vblnCopyCurCat, and all other
            ' columns keep their new values.
            If (vblnCopyCurEntry Or vblnCopyCurCat) And mintCurVocID > 0 Then
                Dim rowVocCurrent As DataRow
                rowVocCurrent = gVF.mdtabVoc.Rows.Find(mintCurVocID)
                If rowVocCurrent IsNot Nothing Then

                    For Each aColumn In gVF.mdtabVoc.Columns
                        Select Case clsVF.GetFieldType(aColumn)
                            Case genuFT.VocEntry
                                If vblnCopyCurEntry Then rowVoc.Item(aColumn) = rowVocCurrent.Item(aColumn)
                            Case genuFT.SelRef, genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                                If vblnCopyCurCat Then rowVoc.Item(aColumn) = rowVocCurrent.Item(aColumn)
                        End Select
                    Next
                End If
            End If

            ' Captions of both sides are rebuilt after copying, so they reflect copied entry text.
            gVF.VocCaptRefresh(rowVoc, 1)
            gVF.VocCaptRefresh(rowVoc, 2)

            gStatus.Show()

            mblnGivePoints = True
            mblnGiveVoc = True

            intAddEntry = intNewVocID
        Catch ex As Exception
            rowVoc = Nothing
            intAddEntry = -1
        End Try

        Return intAddEntry
    End Function

    Private Sub CalcExp()
        Dim intI0 As Integer

        ' Both limits become font-size index offsets from style 0's size. E.g. indices 5 (style
        ' 0), 3 (min) and 9 (max) give -2, 4 and norm 1. Because \ truncates toward zero, -3 and 0
        ' give norm -1.
        intI0 = gFontSizes.IndexOfSize(gVF.Stys.mSty(0).msngSize)
        mintExpMin = gFontSizes.IndexOfSize(gWinOpt.msngEditExpMin) - intI0
        mintExpMax = gFontSizes.IndexOfSize(gWinOpt.msngEditExpMax) - intI0
        mintExpNorm = (mintExpMin + mintExpMax) \ 2
    End Sub

    Friend Sub DictPre()
        If tabEdit.SelectedTab Is tpgEntry Then
            'move focus away to deactivate editing
            FocusSetAway()
            ' Focus is first parked, then set on the dictionary button while the entry tab is
            ' open.
            SecureSetFocus(cmdDict)
        End If

        ' The current entry ID is cleared, the same -1 that ResetVirtualDgvs leaves.
        mintCurVocID = -1
        SaveUser(gUser)
        clsMedia.StopAudio()
        clsMedia.StopVideo()

        'getoptions
        OptionsGet()
        ' Saving happens after OptionsGet so the stored options hold the form's current state. The
        ' grids are then emptied while the dictionary is open.
        gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)

        ResetVirtualDgvs()
    End Sub

    Friend Sub DictPost()
        ' Counterpart of DictPre: the frame shows this form again and ActivateForm runs
        ' afterwards.
        gfrmFrame.ShowWithCmdGen(Me, genuForm.DBEdit)

        ActivateForm()
    End Sub

    Private Function EntryIsEmpty(ByVal vstrIText As String) As Boolean
        Dim intErstesEntry As Integer

        ' Only text from the first "[ent]" onward counts. Without that tag the whole text is
        ' examined.
        intErstesEntry = InStr(vstrIText, "[ent]")
        If intErstesEntry > 0 Then
            vstrIText = Mid(vstrIText, intErstesEntry)
        End If

        ' [H61] and [H63] become a letter, so an entry holding only these tags is not empty. E.g.
        ' "[ent][H61]" gives "a" and False, while "[ent][b][/b]" becomes blank and gives True.
        vstrIText = SReplace(vstrIText, "[H61]", "a")
        vstrIText = SReplace(vstrIText, "[H63]", "a")

        vstrIText = RemoveTags(vstrIText, "[", "]")
        vstrIText = SReplace(vstrIText, vbCrLf, "")

        EntryIsEmpty = (Len(Trim(vstrIText)) = 0)
    End Function

    Private Function ExitLayout() As Boolean
        ' True means layout work is skipped: before initialization, while hidden or not activated,
        ' when minimized, or when the client area is under 70 scaled pixels in either direction.
        If Not (mblnInitializeDone) Then Return True
        If Not Me.Visible Then Return True
        If Not (mblnActivated) Then Return True
        If WindowState = FormWindowState.Minimized Or Me.ClientRectangle.Width < Pix(70) Or Me.ClientRectangle.Height < Pix(70) Then Return True
        Return False
    End Function

    Friend Sub FocusSetAway()
        ' Only on the entry tab is focus moved to chkVok1, which ends any editing in the entry
        ' controls.
        If tabEdit.SelectedTab Is tpgEntry Then
            'move focus away to deactivate editing
            SecureSetFocus(chkVok1)
        End If
    End Sub

    Private Sub SetFocusAnew(ByVal vctrControl As Control)
        ' Focusing chkVok1 first makes the target get focus anew even if it already had it.
        SecureSetFocus(chkVok1)
        SecureSetFocus(vctrControl)
    End Sub

    Private Sub MediaImport(ByVal vintIPart As Integer)
        ' Nothing happens without selected entries.
        If mSelection.IsEmpty Then Exit Sub

        Dim e As clsCurEntry
        Dim VMeds As clsVMeds = Nothing

        FocusSetAway()

        gNotify.Media_mSelection = mSelection
        ' The media form gets the selection, the 1-based position of the current entry and the
        ' part index.
        gNotify.Media_mintISelection = CurVocPos + 1
        gNotify.Media_mintPart = vintIPart
        e = mCurEntry(vintIPart)

        If e.Focus IsNot Nothing AndAlso e.Focus.CurMeds IsNot Nothing Then
            gNotify.Media_mVMedsSignature = e.Focus.CurMeds.Signature

            ' With blank lines shown and the cursor on a phrase line, the line index in the
            ' signature is one lower.
            If e.VEntry.mblnBlankLines Then
                If e.Focus.CurLin.IsPhr Then
                    gNotify.Media_mVMedsSignature.mintIVLin -= 1
                End If
            End If
        Else
            gNotify.Media_mVMedsSignature = Nothing
        End If

        If e.Focus IsNot Nothing AndAlso (e.Focus.CurMedElem IsNot Nothing) Then
            gNotify.Media_meintMedType = e.Focus.CurMedElem.ParentMedType.Type
        Else
            ' Without a focused media element, the media type defaults to audio.
            gNotify.Media_meintMedType = genuMT.Aud
        End If

        clsMedia.StopAudio()
        clsMedia.StopVideo()

        'getoptions
        OptionsGet()
        ' OptionsGet has already stored the state, including the ID taken from CurVocID.
        ' Afterwards the current entry is set back from the saved last edit ID.
        mintCurVocID = -1

        gfrmFrame.ShowWithCmdGen(My.Forms.frmMedia, genuForm.Media)
        CurVocID = gVFUserOpt.mintEditLastVocId

        ActivateForm()
    End Sub

    Private Sub OptionsSet(ByVal vblnOnlyChkForLoad As Boolean)
        ' Alignment and insets are reset to defaults before the stored options are applied to the
        ' form.
        mshoAlX = 0
        mshoAlY = 0
        mintInsetX_Px = Pix(14)
        mintInsetY_Px = Pix(14)

        ' mintChanging stays raised for the whole option load and is lowered at the end.
        mintChanging += 1
        gVFUserOpt.SetToFrm(Me, vblnOnlyChkForLoad)

        ' Only a full load recalculates the size range and runs the show command; InitializeVP
        ' runs in both cases.
        If Not (vblnOnlyChkForLoad) Then
            CalcExp()
            cmdShow_Click(cmdShow, New EventArgs())
        End If
        InitializeVP()
        mintChanging -= 1
    End Sub

    Friend Sub OptionsGet()
        Dim intVocId As Integer

        Try
            ' A negative CurVocID, or one that throws, is replaced by 1 before the options read
            ' the form.
            intVocId = CurVocID
            If intVocId < 0 Then intVocId = 1
        Catch ex As Exception
            intVocId = 1
        End Try
        gVFUserOpt.GetFromFrm(Me, intVocId)

        ' Window options are refreshed from the file options just read.
        gWinOpt.CopyFrom(gVFUserOpt)
    End Sub


    Friend Sub ResetVirtualDgvs()
        Dim intITable As Integer

        ' The entry grid and all three category grids are emptied and their virtual models
        ' dropped.
        ResetVirtualDgvVoc()

        For intITable = 1 To 3
            ResetVirtualDgvCat(intITable)
        Next intITable

        mintCurVocID = -1
    End Sub
    Private Sub ResetVirtualDgvVoc()
        With dgvVoc
            ' The current cell is cleared first, then the data source, rows and columns.
            .CurrentCell = Nothing
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
        End With
        mVirtualDgvVoc = Nothing
    End Sub
    Private Sub ResetVirtualDgvCat(ByVal vintITable As Integer)
        With dgvEdit(vintITable)
            .CurrentCell = Nothing
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
        End With
        mVirtualDgvCat(vintITable) = Nothing
    End Sub
    Private Sub SaveCatEntry(ByVal vintICbo As Integer)
        Dim blnSaveCatEntry As Boolean
        Dim rowVoc As DataRow = Nothing
        Dim intIRow As Integer
        Dim strFieldName As String
        Dim strEntry As String

        ' vintICbo must lie in 1..mintNTabControl. The field combo needs a selection past index 0
        ' and the entry combo must be visible.
        If vintICbo < 1 Or vintICbo > mintNTabControl Then Exit Sub
        If Not (cboCatField(vintICbo).SelectedIndex > 0 And cboCatEntry(vintICbo).Visible) Then Exit Sub

        rowVoc = gVF.mdtabVoc.Rows.Find(CurVocID)
        If rowVoc Is Nothing Then Exit Sub

        blnSaveCatEntry = False

        strFieldName = cboCatField(vintICbo).Text
        strEntry = cboCatEntry(vintICbo).Text

        ' The field type was stored per combo when its field was chosen, and it decides how the
        ' value is written.
        Select Case meintCboCatFieldType(vintICbo)
            Case genuFT.SelRef
                With cboCatEntry(vintICbo)
                    Dim intSelRef As Integer
                    Dim intCatID As Integer

                    intCatID = -1
                    ' An exact text match is tried first, then a case-insensitive one. When that
                    ' match succeeds, strEntry takes the item's own spelling. With no match, -1 is
                    ' passed on.
                    For intIRow = 0 To .Items.Count - 1
                        If ObjStr(.Items(intIRow), "", "") = strEntry Then
                            intCatID = intIRow
                            Exit For
                        End If
                    Next intIRow

                    If intCatID < 0 And Not String.IsNullOrEmpty(strEntry) Then
                        strEntry = LCase(strEntry)
                        For intIRow = 0 To .Items.Count - 1
                            If LCase(ObjStr(.Items(intIRow), "", "")) = strEntry Then
                                strEntry = ObjStr(.Items(intIRow), "", "")
                                intCatID = intIRow
                                Exit For
                            End If
                        Next intIRow
                    End If

                    intSelRef = mCatEntryRef(vintICbo).CatIDOfCboItem(intCatID)

                    ' A null stored value counts as 0 and a negative reference as 0. E.g. stored
                    ' null with intSelRef -1 gives 0 = 0, so nothing is written; stored 3 with
                    ' intSelRef 5 writes 5.
                    If ObjInt(rowVoc.Item(clsVF.IDRefColumn(strFieldName)), 0, 0) <> MaxInt(intSelRef, 0) Then
                        rowVoc.Item(clsVF.IDRefColumn(strFieldName)) = intSelRef
                        blnSaveCatEntry = True
                    End If
                End With

            Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                ' Plain category fields are compared and written as text under the field's own
                ' column name.
                If ObjStr(rowVoc.Item(strFieldName), "", "") <> strEntry Then
                    rowVoc.Item(strFieldName) = strEntry
                    blnSaveCatEntry = True
                End If
        End Select

        ' SaveShared runs even when nothing changed, with False as its flag.
        SaveShared(rowVoc, blnSaveCatEntry)
    End Sub

    Private Sub RefreshDgvCat(ByVal dgvCat As DataGridView, ByVal vVirtualDgvCat As clsVirtualDgvCat)
        Dim strTable As String

        Try
            strTable = vVirtualDgvCat.mdtabCat.TableName
            dgvCat.SuspendLayout()

            dgvCat.Columns.Clear()
            ' Every category grid starts with a right-aligned ID column and the name column, which
            ' is named after the table. Number ranges add right-aligned Min/Max, text ranges add
            ' left-aligned Min/Max, and attributes add Alias.
            RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.ID, clsVF.IDColumn(strTable), clsVF.IDColumn(strTable), True)
            RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.Name, strTable, strTable, False)

            Select Case vVirtualDgvCat.meintType
                Case genuFT.SelNum
                    RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.MinNum, "Min", "Min", True)
                    RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.MaxNum, "Max", "Max", True)
                Case genuFT.SelText
                    RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.MinText, "Min", "Min", False)
                    RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.MaxText, "Max", "Max", False)
                Case genuFT.SelAttr
                    RefreshDgvCatAddTxtColumn(dgvCat, vVirtualDgvCat, clsVirtualDgvCatColumn.menuType.AliasText, "Alias", "Alias", False)
            End Select

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.Medium, ex, "", "")
        End Try

        ' The row count is set even after an error: one more than the table's rows, as with the
        ' entry grid.
        dgvCat.RowCount = vVirtualDgvCat.mdtabCat.Rows.Count + 1
        dgvCat.ResumeLayout()
    End Sub
    Private Sub RefreshDgvCatAddTxtColumn(ByVal vdgvCat As DataGridView, ByVal vVirtualDgvCat As clsVirtualDgvCat, ByVal veintType As clsVirtualDgvCatColumn.menuType, ByVal vstrColumnName As String, ByVal vstrHeaderText As String, ByVal vblnRightAlign As Boolean)
        Dim aColumn As New DataGridViewTextBoxColumn

        With aColumn
            .Name = vstrColumnName
            .HeaderText = vstrHeaderText

            If vblnRightAlign Then
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
            End If
        End With
        vdgvCat.Columns.Add(aColumn)

        ' The virtual column list grows in the same order as the grid's columns, so indices match.
        vVirtualDgvCat.Add(New clsVirtualDgvCatColumn(vstrColumnName, veintType))
    End Sub

    Private Sub RefreshDgvVoc()

        ResetVirtualDgvVoc()

        gVF.CalcVocFields()

        'refresh cbos
        RefreshCbos()
        'refresh filter and sort
        CboCatTableSet()
        CboCatTableEvaluate()
        CboCatFieldSet()
        CboCatFieldEvaluate()

        Try
            MousePointerHourglass()

            Dim intFirst As Integer
            Dim intLast As Integer
            Dim strIVocCol As String
            Dim strTable As String
            Dim strColumn As String
            Dim strSetEditVoc As String = gVFUserOpt.mstrSetEditVoc

            ' Column setting falls back from the user's value to the file's edit setting, then to
            ' the file's allowed columns.
            If strSetEditVoc = "" Then
                strSetEditVoc = gVF.mstrSetEditVoc
                If strSetEditVoc = "" Then
                    strSetEditVoc = gVF.mstrAllowEditVoc
                End If
            End If


            ' This local shadows the field. The field, already Nothing from the reset, only gets
            ' the model at the end, once columns and selection are done.
            Dim mVirtualDgvVoc As New clsVirtualDgvVoc

            dgvVoc.SuspendLayout()

            dgvVoc.Columns.Clear()

            strIVocCol = ""
            ' Each "{...}" item gives one column. E.g. "{Nr}{Cat.[Name]}" first yields "Nr" in
            ' table Voc. Then ".[" is found at 4, the table is "Cat", and Mid from 6 for 10-1-6+1
            ' = 4 chars gives "Name".
            While InStr(strSetEditVoc, "}") > 0
                intFirst = InStr(strSetEditVoc, "{")
                intLast = InStr(strSetEditVoc, "}")
                strIVocCol = Mid(strSetEditVoc, intFirst + 1, intLast - intFirst - 1)
                strSetEditVoc = Mid(strSetEditVoc, intLast + 1)

                intFirst = InStr(strIVocCol, ".[")
                If intFirst = 0 Then
                    strTable = "Voc"
                Else
                    strTable = Microsoft.VisualBasic.Left(strIVocCol, intFirst - 1)

                    intFirst += ".[".Length
                    strIVocCol = Mid(strIVocCol, intFirst, strIVocCol.Length - "]".Length - intFirst + 1)
                End If
                ' The parsed name is mapped to the real field name before its type is looked up.
                strColumn = gVF.FieldNameReal(strIVocCol)

                If strTable = "Voc" Then
                    Dim leintFT As genuFT

                    leintFT = gVF.GetFieldType(strColumn)

                    ' Field types not listed here add no column.
                    Select Case leintFT
                        Case genuFT.VocID
                            RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, leintFT, strColumn, strColumn, True)
                        Case genuFT.VocCapt
                            RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, leintFT, strColumn, strColumn, False)
                        Case genuFT.DateCreated
                            RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, leintFT, strColumn, Ty("Erstellt am§00758§"), True)
                        Case genuFT.DateChanged
                            RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, leintFT, strColumn, Ty("Geändert am§00759§"), True)
                        Case genuFT.SelText, genuFT.SelAttr
                            RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, leintFT, strColumn, strColumn, False)
                        Case genuFT.SelRef, genuFT.SelNum
                            RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, leintFT, strColumn, strColumn, True)
                    End Select
                Else
                    'append table
                    If gVF.mdset.Tables(strTable) IsNot Nothing Then
                        If gVF.mdset.Tables(strTable).Columns(strColumn) IsNot Nothing Then
                            RefreshDgvVocAddCboColumn(mVirtualDgvVoc, genuFT.RefCont, strTable, strColumn)
                        End If
                    End If
                End If
            End While

            ' Result columns are appended after the configured ones, each only when its view
            ' option is on.
            If gWinOpt.mblnViewResultsValue Then
                RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, genuFT.Value, "User_Value", Ty("Wertung§00760§"), True)
            End If
            If gWinOpt.mblnViewResultsFirstLearned Then
                RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, genuFT.FirstLearned, "User_FirstLearned", Ty("Erstes Lerndatum§00761§"), True)
            End If
            If gWinOpt.mblnViewResultsLastLearned Then
                RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, genuFT.LastLearned, "User_LastLearned", Ty("Letztes Lerndatum§00762§"), True)
            End If
            If gWinOpt.mblnViewResultsAge Then
                RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, genuFT.Age, "User_Age", Ty("Alter§00763§"), True)
            End If
            If gWinOpt.mblnViewResultsUnits Then
                RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, genuFT.Units, "User_Units", Ty("Lektionen§00764§"), True)
            End If
            If gWinOpt.mblnViewResultsTutBox Then
                RefreshDgvVocAddTxtColumn(mVirtualDgvVoc, genuFT.TutBox, "User_TutBox", Ty("Tutor§00765§"), True)
            End If

            If gWinOpt.mblnViewResultsBook Then
                RefreshDgvVocAddChkColumn(mVirtualDgvVoc, genuFT.Book, "User_Book", Ty("Lesezeichen§00766§"))
            End If

            ' If setting the filter box throws while the filter option is on, the option and the
            ' box are switched off and the error is shown. Finally lowers the outer increment.
            Try
                mintChanging += 1
                SetChk(chkApplyFilter, gVFUserOpt.mblnApplyFilter)
            Catch ex As Exception
                If gVFUserOpt.mblnApplyFilter Then
                    gVFUserOpt.mblnApplyFilter = False

                    mintChanging += 1
                    SetChk(chkApplyFilter, False)
                    mintChanging -= 1

                    ErrorMsg(genuErrorLevel.Medium, ex, "", Ty("Fehler beim Filtern§00767§"))
                End If
            Finally
                mintChanging -= 1
            End Try

            ' Rows come from the filter or from the whole file, then are sorted by user order or
            ' by the sort setting.
            If BlnOfChk(chkApplyFilter) Then
                mSelection.GetFromFilter(gVF, gResults, False, False)
            Else
                mSelection.GetFromVF(gVF, gResults)
            End If

            If gVFUserOpt.mblnEditSortByUserOrder Then
                mSelection.SortByUserOrder(gResults, False)
            Else
                mSelection.Sort(gVF, gResults, gVFUserOpt.mstrSetSort, True)
            End If

            ' One row more than the selection holds.
            dgvVoc.RowCount = mSelection.Count + 1

            Me.mVirtualDgvVoc = mVirtualDgvVoc

            dgvVoc.ResumeLayout()

        Catch ex As Exception
            ' Layout is resumed on the error path as well, so the grid is not left suspended.
            dgvVoc.ResumeLayout()
            ErrorMsg(genuErrorLevel.Medium, ex, "", "")
        End Try

        MousePointerDefault()
    End Sub

    Private Sub RefreshDgvVocAddTxtColumn(ByVal vVirtualDgvVoc As clsVirtualDgvVoc, ByVal veintFT As genuFT, ByVal vstrColumnName As String, ByVal vstrHeaderText As String, ByVal vblnRightAlign As Boolean)
        Dim aColumn As New DataGridViewTextBoxColumn
        With aColumn
            .Name = vstrColumnName
            .HeaderText = vstrHeaderText

            If vblnRightAlign Then
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
            End If
        End With
        dgvVoc.Columns.Add(aColumn)

        vVirtualDgvVoc.Add(New clsVirtualDgvVocColumn(vstrColumnName, veintFT))
    End Sub

    Private Sub RefreshDgvVocAddCboColumn(ByVal vVirtualDgvVoc As clsVirtualDgvVoc, ByVal veintFT As genuFT, ByVal vstrTable As String, ByVal vstrColumnName As String)
        Dim aColumn As DataGridViewComboBoxColumn
        Dim aRow As DataRow
        Dim drectScreen As Drawing.Rectangle
        Dim intDropDownWidth As Integer
        Dim intMaxDropDownItems As Integer
        Dim intLen As Integer
        Dim intMaxWid As Integer = 0
        Dim intTabWid As Integer = 0
        Dim intTabAvg As Integer
        Dim tabCat As DataTable

        tabCat = gVF.mdset.Tables(vstrTable)

        For Each aRow In tabCat.Rows
            ' Each category table holds a column named after the table; the longest text there
            ' sizes the drop-down.
            intLen = ObjStr(aRow(vstrTable), "", "").Length
            intTabWid += intLen
            intMaxWid = MaxInt(intMaxWid, intLen)
        Next
        If tabCat.Rows.Count > 0 Then
            intTabAvg = (intTabWid \ tabCat.Rows.Count) + 1
        Else
            intTabAvg = 0
        End If

        ' The font height check avoids dividing by zero. E.g. with a longest entry of 30 chars and
        ' font height 15, the width is 30*15*0.4 = 180, kept within Pix(120) and the grid width. A
        ' working area of 1040 gives 1040/15/2.5 ≈ 27.7, so 28 items within 10..100.
        If dgvVoc.Font.Height > 0 Then
            intDropDownWidth = MinMaxInt(CInt(intMaxWid * dgvVoc.Font.Height * 0.4), Pix(120), dgvVoc.Width)

            drectScreen = Screen.PrimaryScreen.WorkingArea
            intMaxDropDownItems = MinMaxInt(CInt((drectScreen.Height / dgvVoc.Font.Height) / 2.5), 10, 100)

        Else
            intDropDownWidth = Pix(120)
            intMaxDropDownItems = 10
        End If

        aColumn = New DataGridViewComboBoxColumn
        With aColumn
            .Name = vstrColumnName
            .HeaderText = vstrColumnName

            .DropDownWidth = intDropDownWidth
            .MaxDropDownItems = intMaxDropDownItems

            .FlatStyle = FlatStyle.Standard
            .AutoComplete = True

            ' Value and display both use the column named after the table, so the cell stores the
            ' shown text.
            .DataSource = gVF.mdset.Tables(vstrTable)
            .ValueMember = vstrTable
            .DisplayMember = vstrTable
        End With

        dgvVoc.Columns.Add(aColumn)

        vVirtualDgvVoc.Add(New clsVirtualDgvVocColumn(vstrColumnName, veintFT))
    End Sub
    Private Sub RefreshDgvVocAddChkColumn(ByVal vVirtualDgvVoc As clsVirtualDgvVoc, ByVal veintFT As genuFT, ByVal vstrColumnName As String, ByVal vstrHeaderText As String)
        Dim aColumn As New DataGridViewCheckBoxColumn
        With aColumn
            .Name = vstrColumnName
            .HeaderText = vstrHeaderText
            ' Bookmark cells are plain on/off with no third state.
            .ThreeState = False
        End With
        dgvVoc.Columns.Add(aColumn)

        vVirtualDgvVoc.Add(New clsVirtualDgvVocColumn(vstrColumnName, veintFT))
    End Sub

    Private Sub RefreshCbos()
        Dim leintFT As genuFT
        Dim acol As DataColumn = Nothing
        Dim atab As DataTable = Nothing
        Dim intI As Integer

        ' While mintChanging is raised, the three table combos and every field combo up to
        ' mintMTabControl are refilled. mblnChangingCboCatField is set only around each field
        ' combo refill.
        mintChanging += 1

        For intI = 1 To 3
            CboFill(cboCatTable(intI), "-----------", -2)
        Next intI
        For intI = 1 To mintMTabControl
            meintCboCatFieldType(intI) = genuFT.Unknown
            mCatEntryRef(intI) = Nothing

            mblnChangingCboCatField = True
            CboFill(cboCatField(intI), "-----------", 0)
            mblnChangingCboCatField = False

            cboCatEntry(intI).Items.Clear()
        Next intI

        ' Each category-type column of the entry table records its type at 1-based positions in
        ' column order. The array grows with ReDim Preserve only when more are found than before.
        mintNCboCatTableType = 0
        For Each acol In gVF.mdtabVoc.Columns
            leintFT = clsVF.GetFieldType(acol)
            Select Case leintFT
                Case genuFT.SelRef, genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    mintNCboCatTableType += 1
                    If mintNCboCatTableType > mintMCboCatTableType Then
                        mintMCboCatTableType = mintNCboCatTableType
                        ReDim Preserve meintCboCatTableType(mintMCboCatTableType)
                    End If
                    meintCboCatTableType(mintNCboCatTableType) = leintFT
            End Select

            ' Reference columns add the referenced table's name. Number, text and attribute
            ' columns add their own name only if a table of that name exists, and GoTo Found ends
            ' that search.
            Select Case leintFT
                Case genuFT.SelRef
                    For intI = 1 To 3
                        cboCatTable(intI).Items.Add(clsVF.TableOfIDRefColumn(acol.ColumnName))
                    Next intI
                    For intI = 1 To mintMTabControl
                        cboCatField(intI).Items.Add(clsVF.TableOfIDRefColumn(acol.ColumnName))
                    Next intI

                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    For Each atab In gVF.mdset.Tables
                        If atab.TableName = acol.ColumnName Then
                            For intI = 1 To 3
                                cboCatTable(intI).Items.Add(acol.ColumnName)
                            Next intI
                            For intI = 1 To mintMTabControl
                                cboCatField(intI).Items.Add(acol.ColumnName)
                            Next intI

                            GoTo Found
                        End If
                    Next atab
            End Select
Found:
        Next acol

        For intI = 1 To 3
            ' Table combo intI shows only when combo 1 holds more than intI items; e.g. with 3
            ' items combos 1 and 2 show and 3 stays hidden.
            cboCatTable(intI).Visible = (intI < cboCatTable(1).Items.Count)
        Next intI

        ' Category editing is enabled once combo 1 holds any item.
        mmuCatEdit.Enabled = (cboCatTable(1).Items.Count > 0)

        mintChanging -= 1
    End Sub

    Private Sub SetTxtHeight(ByVal txt As TextBox, ByVal vintHeight As Integer)
        If txt.Height <> vintHeight Then
            ' A single-line box is briefly made multiline so the height takes. The MinimumSize
            ' keeps that height after Multiline is switched off again.
            If txt.Multiline Then
                txt.Height = vintHeight
            Else
                txt.Multiline = True
                txt.Height = vintHeight
                txt.MinimumSize = New Size(0, vintHeight)
                txt.Multiline = False
            End If
        End If
    End Sub

    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
    'actions
    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
#End Region

End Class
