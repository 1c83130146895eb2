' Builds the criteria grid of the filter form and turns what the user types there into filter
' conditions. FilterPrepare sets up the grid columns and buttons. It then fills mdtabFilter with
' one row per filterable field through FilterPrepareAdd, which records each row's field type and
' field name in arrays indexed like the table rows. For rows whose type allows it,
' FilterPrepareAdd also registers a clsFilterRange. FilterRead later walks the same rows, splits
' each entered value on commas, converts every piece into a clsFilterCond and stores it in the
' 1-based mCond array, reporting whether the set differs from the previous read. FilterCaption
' renders the grid values as readable text, CalcValAge turns the extra filter panels into numeric
' bounds, and HideForm leaves the form.
Option Explicit On
Option Strict On

Imports vb = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Text

Partial Friend Class frmFilter
    Inherits System.Windows.Forms.Form

#Region "Ereignisse"
#End Region

#Region "Formparameter"

#End Region

    ''' <summary>
    ''' Rebuilds the grid from scratch: the table rows are cleared and mintNRange is reset before
    ''' rows are added, so the row-type arrays and mRange are refilled from their first slot on
    ''' every call; older entries past the new counts are left in the arrays but lie outside the
    ''' counters.
    ''' </summary>
    Private Sub FilterPrepare()
        ' Wichtig: wird auch bei Änderung der Einträge mittels cboUnitCount, cboAge und cboVal aufgerufen !!!

        Try
            MousePointerHourglass()

            With Me

                ' The new-value column, its reset button and f3dChange are shown only when
                ' mblnCall_ShowChange is set.
                Dim blnChangeCol As Boolean = .mblnCall_ShowChange

                Dim intChangeCol As Integer

                ' Column widths: the caption column gets Pix(112), and the other columns share
                ' what is left after the scrollbar. For example, width 500 leaves 500 - 20 - 112 =
                ' 368. With the change column, each of the three value columns gets CInt(368 *
                ' 0.33) = 121. Without it, value and range get 184 each and the hidden change
                ' column gets its minimum width.
                Dim sngColSum As Integer = .dgvFilter.Width - mintGRID_VSB_WIDTH_PX
                Const sngSiFieldCaption As Short = 112
                intChangeCol = Pix(sngSiFieldCaption)
                sngColSum -= intChangeCol

                Dim intMin_ValCol As Integer
                If blnChangeCol Then
                    intMin_ValCol = CInt(sngColSum * 0.33)
                Else
                    intMin_ValCol = CInt(sngColSum * 0.5)
                End If
                Dim intRangeCol As Integer = intMin_ValCol

                Dim intChangeValCol As Integer
                If blnChangeCol Then
                    intChangeValCol = CInt(sngColSum * 0.33)
                Else
                    intChangeValCol = 0
                End If

                ' Each button sits under its grid column and is Pix(2) narrower, which leaves a
                ' small gap. cmdChangeReset keeps at least Pix(8), because intChangeValCol is 0
                ' when the change column is hidden.
                .cmdResetFilter.Width = intMin_ValCol - Pix(2)

                .cmdRangeRefresh.Left = .cmdResetFilter.Right + Pix(2)
                .cmdRangeRefresh.Width = intRangeCol - Pix(2)

                .cmdChangeReset.Left = .cmdRangeRefresh.Right + Pix(2)
                .cmdChangeReset.Width = MaxInt(intChangeValCol - Pix(2), Pix(8))

                .dgvFilter.DataSource = .mdtabFilter

                .dgvFilter.RowHeadersVisible = False

                .dgvFilter.ColumnHeadersDefaultCellStyle.Font = _
                NewSecureFont(.dgvFilter.ColumnHeadersDefaultCellStyle.Font, FontStyle.Bold)

                ' The caption column borrows the row-header style, so it reads as a label column,
                ' and it stays read-only.
                With .dgvFilter.Columns(mstrCOL_STR_FIELD_CAPTION)
                    .HeaderText = Ty("Feld§01569§")
                    .ReadOnly = True
                    .Visible = True
                    .Width = intChangeCol
                    .DefaultCellStyle = Me.dgvFilter.RowHeadersDefaultCellStyle

                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With .dgvFilter.Columns(mstrCOL_STR_VALUE)
                    .HeaderText = Ty("Gesuchter Wert§01570§")
                    .ReadOnly = False
                    .Visible = True
                    .Width = intMin_ValCol

                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With .dgvFilter.Columns(mstrCOL_STR_RANGE)
                    .HeaderText = Ty("Wertebereich§01571§")
                    .ReadOnly = True
                    .Visible = True
                    .Width = intRangeCol
                    .DefaultCellStyle = Me.dgvFilter.RowHeadersDefaultCellStyle

                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With .dgvFilter.Columns(mstrCOL_STR_CHANGE)
                    .HeaderText = Ty("Neuer Wert§01572§")
                    .ReadOnly = False
                    .Visible = blnChangeCol
                    ' MinimumWidth guards the hidden case, where intChangeValCol is 0.
                    .Width = MaxInt(intChangeValCol, .MinimumWidth)

                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                ' mblnChanging stays True while rows are rebuilt. It is cleared before
                ' FilterRangeCalc runs and also in the Catch, so an exception does not leave it
                ' set.
                .mblnChanging = True

                .lblFilterHelp.Text = ""

                .lblSel.Text = ""

                SetCbo(.cboBoole, 0)

                .cmdChangeReset.Visible = blnChangeCol
                .f3dChange.Visible = blnChangeCol

                .mdtabFilter.Rows.Clear()

                .mintNRange = 0

                ' The order of these calls fixes the row indices that FilterRead and FilterCaption
                ' walk. The Age row passes "*LastLearned*" as its field name, the same as the
                ' LastLearned row. Rows without a fourth argument get an empty vocabulary field
                ' name in their clsFilterRange.
                .FilterPrepareAdd(Ty("Bewertung§01573§"), genuFT.Value, "*Value*")
                .FilterPrepareAdd(Ty("Erstes Lerndatum§01574§"), genuFT.FirstLearned, "*FirstLearned*")
                .FilterPrepareAdd(Ty("Letztes Lerndatum§01575§"), genuFT.LastLearned, "*LastLearned*")
                .FilterPrepareAdd(Ty("Alter in Tagen§01576§"), genuFT.Age, "*LastLearned*")
                .FilterPrepareAdd(Ty("Lektions-Anzahl§01577§"), genuFT.Units, "*Units*")
                .FilterPrepareAdd(Ty("Tutorsystem-Fläche§01578§"), genuFT.TutBox, "*TutBox*")
                .FilterPrepareAdd(Ty("Lesezeichen§01579§"), genuFT.Book, "*Book*")
                .FilterPrepareAdd(gVF.mstrLang(1), genuFT.VocCapt, "L1", "L1")
                .FilterPrepareAdd(gVF.mstrLang(1) & Ty("-Aufbau§01580§"), genuFT.VocEntry, "L1", "L1")
                .FilterPrepareAdd(gVF.mstrLang(2), genuFT.VocCapt, "L2", "L2")
                .FilterPrepareAdd(gVF.mstrLang(2) & Ty("-Aufbau§01581§"), genuFT.VocEntry, "L2", "L2")
                .FilterPrepareAdd(Ty("Erstellt am§01582§"), genuFT.DateCreated, "DateCreated", "DateCreated")
                .FilterPrepareAdd(Ty("Geändert am§01583§"), genuFT.DateChanged, "DateChanged", "DateChanged")
                .FilterPrepareAdd(Ty("Voc_Nr§01584§"), genuFT.VocID, "Nr", "Nr")

                ' Adds rows for vocabulary columns by field type. Columns of any type not listed
                ' below get no row.
                For Each vocCol As DataColumn In gVF.mdtabVoc.Columns
                    Dim veintFT As genuFT = clsVF.GetFieldType(vocCol)
                    Select Case veintFT
                        ' A reference column yields two rows. The number row keeps the SelRef type
                        ' and can take a range and new values. The name row uses RefCont and the
                        ' referenced table's name, so it gets the fixed range text and no
                        ' clsFilterRange.
                        Case genuFT.SelRef
                            ' Autorefferenz-Spalte
                            .FilterPrepareAdd(clsVF.TableOfIDRefColumn(CStr(vocCol.ColumnName)) & Ty("-Nr§01585§"), veintFT, CStr(vocCol.ColumnName), CStr(vocCol.ColumnName))
                            .FilterPrepareAdd(clsVF.TableOfIDRefColumn(CStr(vocCol.ColumnName)) & Ty("-Name§01586§"), genuFT.RefCont, clsVF.TableOfIDRefColumn(CStr(vocCol.ColumnName)))

                        Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                            ' Text, Attr
                            .FilterPrepareAdd(CStr(vocCol.ColumnName), veintFT, CStr(vocCol.ColumnName), CStr(vocCol.ColumnName))
                    End Select

                Next ' vocCol

                ' This pass relies on grid row i matching table row i; the grid is bound to
                ' mdtabFilter and every column is NotSortable. The change cell is read-only for
                ' TutBox, RefCont, VocID, VocCapt and VocEntry rows.
                For i As Integer = 0 To .mdtabFilter.Rows.Count - 1
                    .mdtabFilter.Rows(i).Item(mstrCOL_STR_CHANGE) = "*"
                    Dim rowIntFT As genuFT = .meintFilterRowFT(i)
                    Select Case rowIntFT
                        Case genuFT.TutBox, genuFT.RefCont, genuFT.VocID
                            .dgvFilter.Rows(i).Cells(mstrCOL_STR_CHANGE).ReadOnly = True
                        Case genuFT.VocCapt, genuFT.VocEntry
                            .dgvFilter.Rows(i).Cells(mstrCOL_STR_CHANGE).ReadOnly = True
                        Case Else
                            .dgvFilter.Rows(i).Cells(mstrCOL_STR_CHANGE).ReadOnly = False
                    End Select
                    Select Case rowIntFT
                        Case genuFT.VocID, genuFT.VocCapt '  Nr/Name-Felder fett
                            .dgvFilter.Rows(i).Cells(mstrCOL_STR_FIELD_CAPTION).Style.Font = _
                            NewSecureFont(.dgvFilter.RowHeadersDefaultCellStyle.Font, FontStyle.Bold)
                    End Select
                Next i

                MoveFilterCmdAndHelp()

                .mblnChanging = False

                ' Called only after mblnChanging is False and every row, including the vocabulary
                ' columns, is present.
                FilterRangeCalc()

                MousePointerDefault()

                ' HideForm clears this flag again.
                .mblnFilterMade = True

            End With

        Catch ex As Exception

            Me.mblnChanging = False

            MousePointerDefault()

            ErrorMsg(genuErrorLevel.Medium, ex, "", "")

        End Try

    End Sub

    ''' <summary>
    ''' Appends one grid row and records its type and field name at the row's index. Rows of type
    ''' VocEntry, RefCont, VocCapt and SelAttr get no clsFilterRange. The other types get one, which
    ''' takes the row index so the range can later write back into this row.
    ''' </summary>
    Private Sub FilterPrepareAdd(ByVal vstrField As String, ByVal veintFT As genuFT, ByVal vstrFieldName As String, Optional ByVal vstrVocFieldName As String = "")

        Dim drowNew As System.Data.DataRow
        Dim blnChangeOK As Boolean

        With Me

            drowNew = .mdtabFilter.NewRow
            drowNew.Item(mstrCOL_STR_FIELD_CAPTION) = vstrField
            drowNew.Item(mstrCOL_STR_VALUE) = "*"
            Select Case veintFT
                Case genuFT.VocEntry
                    drowNew.Item(mstrCOL_STR_RANGE) = ""
                    blnChangeOK = False
                Case genuFT.RefCont, genuFT.VocCapt, genuFT.SelAttr
                    drowNew.Item(mstrCOL_STR_RANGE) = Ty("A ... Z§01587§")
                    blnChangeOK = False
                Case Else
                    drowNew.Item(mstrCOL_STR_RANGE) = ""
                    blnChangeOK = True
            End Select
            drowNew.Item(mstrCOL_STR_CHANGE) = "*"
            .mdtabFilter.Rows.Add(drowNew)

            ' The type and field arrays grow to exactly intIndex + 1 entries. They must already
            ' exist before the first call, because their Length is read here.
            Dim intIndex As Integer = .mdtabFilter.Rows.IndexOf(drowNew)
            If intIndex > .meintFilterRowFT.Length - 1 Then
                ReDim Preserve .meintFilterRowFT(intIndex)
                ReDim Preserve .mstrFilterRowField(intIndex)
            End If
            .meintFilterRowFT(intIndex) = veintFT
            .mstrFilterRowField(intIndex) = vstrFieldName
            ' mRange is 1-based, since the counter is incremented before use, and it grows with 5
            ' spare slots. Example: with mintMRange = 0, the first range row makes mintNRange 1,
            ' then mintMRange becomes 6 and mRange is resized to indices 0..6.
            If blnChangeOK Then
                .mintNRange += 1
                If .mintNRange > .mintMRange Then
                    .mintMRange = .mintNRange + 5
                    ReDim Preserve .mRange(.mintMRange)
                End If
                .mRange(.mintNRange) = New clsFilterRange(intIndex, vstrVocFieldName, veintFT, VarTypeOfFT(veintFT))
            End If

        End With

    End Sub

    ''' <summary>
    ''' Returns value, age and lesson-count bounds through the ByRef arguments. The defaults 0..100,
    ''' 0..9999 and 0..999 apply when neither extra panel is visible.
    ''' </summary>
    Private Sub CalcValAge(ByRef rintValFrom As Integer, ByRef rintValTo As Integer, ByRef rintAgeFrom As Integer, ByRef rintAgeTo As Integer, ByRef rintUnitCountFrom As Integer, ByRef rintUnitCountTo As Integer)

        With Me

            rintValFrom = 0
            rintValTo = 100
            rintAgeFrom = 0
            rintAgeTo = 9999
            rintUnitCountFrom = 0
            rintUnitCountTo = 999
            ' The first panel supplies free bounds from its text fields.
            If .f3dFurtherFilter1.Visible Then
                rintValFrom = .mTxtValFrom.ToInt
                rintValTo = .mTxtValTo.ToInt
                rintAgeFrom = .mTxtAgeFrom.ToInt
                rintAgeTo = .mTxtAgeTo.ToInt
                rintUnitCountFrom = .mTxtUnitCountFrom.ToInt
                rintUnitCountTo = .mTxtUnitCountTo.ToInt
            End If

            ' When the second panel is visible, its combo presets replace all six bounds, even if
            ' the first panel is also visible. Index 0 or any index not listed keeps the full
            ' default range.
            If .f3dFurtherFilter2.Visible Then
                rintValFrom = 0
                rintValTo = 100
                Select Case .cboVal.SelectedIndex
                    Case 1 ' nicht erlernt
                        rintValFrom = 0
                        rintValTo = 0
                    Case 2 ' unsicher (0 - 60)
                        rintValFrom = 0
                        rintValTo = 60
                    Case 3 ' unsicher (1 - 60)
                        rintValFrom = 1
                        rintValTo = 60
                    Case 4 ' fast sicher weiterer (1 - 80)
                        rintValFrom = 1
                        rintValTo = 80
                    Case 5 ' fast sicher (60 - 80)
                        rintValFrom = 60
                        rintValTo = 80
                    Case 6 ' sicher (60 - 100)
                        rintValFrom = 60
                        rintValTo = 100
                    Case 7 ' absolut sicher
                        rintValFrom = 80
                        rintValTo = 100
                End Select

                rintAgeFrom = 0
                rintAgeTo = 9999
                ' Age presets only raise the lower bound. Example: index 6 gives 13 * 7 = 91 days
                ' minimum, with 9999 as the upper bound.
                Select Case .cboAge.SelectedIndex
                    Case 1
                        rintAgeFrom = 1
                    Case 2
                        rintAgeFrom = 3
                    Case 3
                        rintAgeFrom = 7
                    Case 4
                        rintAgeFrom = 14
                    Case 5
                        rintAgeFrom = 28
                    Case 6
                        rintAgeFrom = 13 * 7
                    Case 7
                        rintAgeFrom = 26 * 7
                    Case 8
                        rintAgeFrom = 365
                    Case 9
                        rintAgeFrom = 365 * 2
                    Case 10
                        rintAgeFrom = 365 * 3
                End Select

                rintUnitCountFrom = 0
                rintUnitCountTo = 999
                ' Lesson-count presets only cap the upper bound. Example: index 5 gives 0..5.
                Select Case .cboUnitCount.SelectedIndex
                    Case 1
                        rintUnitCountTo = 0
                    Case 2
                        rintUnitCountTo = 1
                    Case 3
                        rintUnitCountTo = 2
                    Case 4
                        rintUnitCountTo = 3
                    Case 5
                        rintUnitCountTo = 5
                    Case 6
                        rintUnitCountTo = 10
                    Case 7
                        rintUnitCountTo = 15
                    Case 8
                        rintUnitCountTo = 20
                    Case 9
                        rintUnitCountTo = 30
                    Case 10
                        rintUnitCountTo = 50
                    Case 11
                        rintUnitCountTo = 100
                End Select

            End If

        End With

    End Sub

    ''' <summary>
    ''' Recomputes the vocabulary results before hiding the form, so the user options get the
    ''' current filter count. It also clears mblnFilterMade, so a later FilterPrepare is needed to
    ''' set it again.
    ''' </summary>
    Private Sub HideForm()

        gVF.CalcVocIDMax(gResults)
        gVFUserOpt.mintFiltered = gResults.intFilterCount

        Me.mblnFilterMade = False

        ' A form called from the frame is hidden as an MDI child; every other caller gets the
        ' modal variant.
        Select Case meintCall_Client
            Case menuClient.Frame
                FormHide(Me, genuForm.Filter_MdiChild, mblnActivated)
            Case Else
                FormHide(Me, genuForm.Filter_Modal, mblnActivated)
        End Select

        Me.mChapDirs.blnVisible = False
        Me.picChapDir.Invalidate()

        MousePointerDefault()

    End Sub

#Region "Public"
    ''' <summary>
    ''' Reapplies options and the chapter-directory layout. The directory is refreshed only on calls
    ''' that are not activations, and only when criteria are not being shown.
    ''' </summary>
    Friend Sub SetLevel(ByVal vblnActivating As Boolean)

        With Me

            Select Case gWinOpt.UserLevel
                Case clsWinOpt.menuUserLevel.Beginner
                Case clsWinOpt.menuUserLevel.Normal
                Case clsWinOpt.menuUserLevel.Expert
            End Select

            OptionsSet()

            MovePicAndVsbChapDir()

            If Not vblnActivating AndAlso Not .mblnShowingCrit Then
                RefreshChapDir(True, True)
            End If

        End With

    End Sub
#End Region

    ''' <summary>
    ''' Joins every row whose value is neither empty nor "*" into one line of text. Each part is the
    ''' field caption followed by the condition. If nothing qualifies, the text from
    ''' Ty("Datenbankauswahl§01589§") is returned.
    ''' </summary>
    Private Function FilterCaption() As String

        Dim strFilter As New StringBuilder
        Dim drowFilter As System.Data.DataRow

        With Me

            For i As Integer = 0 To .mdtabFilter.Rows.Count - 1
                drowFilter = .mdtabFilter.Rows(i)
                Dim strRange As String = Trim(ObjStr(drowFilter.Item(mstrCOL_STR_VALUE), "", ""))

                Select Case strRange
                    Case ""
                    Case "*"
                        ' Nichts drankehängen
                    Case Else
                        ' The length check runs after the separator is added. Once the text passes
                        ' 255 characters, "..." is appended and the loop stops, so the result can
                        ' run somewhat past 255.
                        If strFilter.Length > 0 Then strFilter.Append(" " & Ty("UND§01588§") & " ")
                        If strFilter.Length > 255 Then
                            strFilter.Append("...")
                            Exit For
                        End If

                        strFilter.Append(ObjStr(drowFilter.Item(mstrCOL_STR_FIELD_CAPTION), "", "") & " ")
                        ' Values that start with <, = or > are shown as typed. Any other value
                        ' gets "= " and is quoted unless it already holds a quote. Example: abc
                        ' becomes "Field = 'abc'", while ">5" becomes "Field >5".
                        If InStr("<=>", vb.Left(strRange, 1)) = 0 Then
                            strFilter.Append("= ")
                            If InStr(strRange, "'") = 0 Then
                                strFilter.Append("'" & strRange & "'")
                            Else
                                strFilter.Append(strRange)
                            End If
                        Else
                            strFilter.Append(strRange)
                        End If

                End Select

            Next

        End With

        If strFilter.Length > 0 Then
            Return strFilter.ToString
        Else
            Return Ty("Datenbankauswahl§01589§")
        End If

    End Function

    ''' <summary>
    ''' Rebuilds mCond from the grid and sets rblnFilterHasChanged when any condition, the condition
    ''' count or the boolean combo differs from the previous call. As a side effect, each value cell
    ''' is rewritten in a normalized form.
    ''' </summary>
    Private Sub FilterRead(ByRef rblnFilterHasChanged As Boolean)

        ' Static, so it keeps the last combo index across calls. It starts at 0, which means index
        ' 0 on the first call is not reported as a change.
        Static IndexFilterBoole As Integer

        Dim blnAge As Boolean
        Dim blnLastLearned As Boolean

        Try
            rblnFilterHasChanged = False
            blnAge = False
            blnLastLearned = False

            With Me

                .mintNCond = 0
                For cptr As Integer = 0 To .mdtabFilter.Rows.Count - 1
                    Dim fct As genuFT = .meintFilterRowFT(cptr)
                    Dim iFilt As String = ObjStr(.mdtabFilter.Rows(cptr).Item(mstrCOL_STR_VALUE), "", "")
                    Dim strField As String = .mstrFilterRowField(cptr)

                    ' blnAge and blnLastLearned are passed ByRef to FilterReadTreatNumber. Once
                    ' one of them is set, later rows of that type are skipped.
                    If fct = genuFT.Age And blnAge Then
                        Continue For
                    End If
                    If fct = genuFT.LastLearned And blnLastLearned Then
                        Continue For
                    End If
                    If Trim(iFilt) = "" Then
                        Continue For
                    End If
                    If Trim(iFilt) = "*" Then
                        Continue For
                    End If

                    Select Case fct
                        ' Numeric and date types are split on every comma, with no regard to
                        ' quotes. Example: "5, 10" gives two conditions, and the cell is rewritten
                        ' as "5, 10". Empty pieces add no condition but still appear in the
                        ' rewritten text, so "5,,7" becomes "5, , 7".
                        Case genuFT.Units, genuFT.TutBox, genuFT.Book, genuFT.Value, genuFT.LastLearned, genuFT.FirstLearned, genuFT.Age, genuFT.VocID, genuFT.Filter, genuFT.Sort, genuFT.DateCreated, genuFT.DateChanged, genuFT.SelRef, genuFT.SelNum
                            Dim strResults As String = iFilt
                            Dim strFilterDelComma As String = ""
                            Dim intDelComma As Integer
                            Do
                                intDelComma = InStr(strResults, ",")
                                If intDelComma = 0 Then
                                    intDelComma = Len(strResults) + 1
                                End If
                                iFilt = vb.Left(strResults, intDelComma - 1)
                                strResults = Mid(strResults, intDelComma + 1)
                                If Trim(iFilt) <> "" Then
                                    ' iFilt is ByRef in the parsers. The normalized text they
                                    ' leave in it is what gets joined back into the cell.
                                    Dim NewCond As New clsFilterCond(TableOfFT(fct, strField), strField, fct, VarTypeOfFT(fct))
                                    FilterReadTreatNumber(NewCond, iFilt, fct, blnAge, blnLastLearned)
                                    FilterReadEnterToFiltCond(NewCond, rblnFilterHasChanged)
                                    NewCond = Nothing
                                End If
                                If strFilterDelComma <> "" Then strFilterDelComma = strFilterDelComma & ", "
                                strFilterDelComma = strFilterDelComma & Trim(iFilt)
                            Loop Until strResults = ""
                            .mdtabFilter.Rows(cptr).Item(mstrCOL_STR_VALUE) = strFilterDelComma

                        Case Else

                            ' Text types are split only on commas outside quotes, so a quoted
                            ' value may contain commas.
                            Dim strResults As String = iFilt
                            Dim strFilterDelComma As String = ""
                            Dim intDelComma As Integer
                            Dim fOnlyEnd As Boolean
                            Dim intFrom As Integer
                            Do
                                intDelComma = 0
                                Do
                                    ' Tries commas from left to right until one is found with an
                                    ' even number of quotes before it. The input "*,*" is treated
                                    ' as having no comma at all.
                                    intDelComma = InStr(intDelComma + 1, strResults, ",")
                                    If intDelComma > 0 And strResults <> "*,*" Then
                                        fOnlyEnd = False
                                        intFrom = 0
                                        ' The flag flips once per quote found before the comma,
                                        ' plus once for the final search, so it ends True exactly
                                        ' when the count of quotes is even. Example: in "'a,b'",
                                        ' one quote precedes the comma, so the flag ends False and
                                        ' that comma is skipped.
                                        Do
                                            intFrom = InStr(intFrom + 1, strResults, "'")
                                            fOnlyEnd = Not fOnlyEnd
                                        Loop Until intFrom = 0 Or intFrom > intDelComma
                                    Else
                                        intDelComma = Len(strResults) + 1
                                        fOnlyEnd = True
                                    End If
                                Loop Until fOnlyEnd
                                iFilt = vb.Left(strResults, intDelComma - 1)
                                strResults = Mid(strResults, intDelComma + 1)
                                If Trim(iFilt) <> "" Then
                                    Dim NewCond As New clsFilterCond(TableOfFT(fct, strField), strField, fct, VarTypeOfFT(fct))
                                    FilterReadTreatString(NewCond, iFilt)
                                    FilterReadEnterToFiltCond(NewCond, rblnFilterHasChanged)
                                    NewCond = Nothing
                                End If
                                If strFilterDelComma <> "" Then strFilterDelComma = strFilterDelComma & ", "
                                strFilterDelComma = strFilterDelComma & Trim(iFilt)
                            Loop Until strResults = ""
                            .mdtabFilter.Rows(cptr).Item(mstrCOL_STR_VALUE) = strFilterDelComma

                    End Select
                Next

                ' A drop in the condition count is caught here. FilterReadEnterToFiltCond only
                ' detects a rise in the count or a changed slot.
                If .mintNCond <> .mintLastNCond Then
                    .mintLastNCond = .mintNCond
                    rblnFilterHasChanged = True
                End If

                If .cboBoole.SelectedIndex <> IndexFilterBoole Then
                    IndexFilterBoole = .cboBoole.SelectedIndex
                    rblnFilterHasChanged = True
                End If

            End With

        Catch ex As Exception

            ErrorMsg(genuErrorLevel.Medium, ex, "", Ty("Fehler beim Lesen des Filters§01590§"))

        End Try

    End Sub

    ''' <summary>
    ''' Reduces the collected operator characters to a single operator. Any string with both &gt;
    ''' and &lt; becomes "&lt;&gt;". Otherwise the string becomes &gt; or &lt; followed by "=" when
    ''' an "=" is present, or just "=". Examples: "=&gt;" becomes "&gt;=", "==" becomes "=", and ""
    ''' becomes "=".
    ''' </summary>
    Private Sub FilterReadCorrectCompStr(ByRef rstrCompStr As String)

        Dim strEquToEnd As String = ""

        If InStr(rstrCompStr, "=") > 0 Then strEquToEnd = "="
        If InStr(rstrCompStr, ">") > 0 Then
            If InStr(rstrCompStr, "<") > 0 Then
                rstrCompStr = "<>"
            Else
                rstrCompStr = ">" & strEquToEnd
            End If
        ElseIf InStr(rstrCompStr, "<") > 0 Then
            rstrCompStr = "<" & strEquToEnd
        Else
            rstrCompStr = strEquToEnd
        End If
        If rstrCompStr = "" Then rstrCompStr = "="

    End Sub

    ''' <summary>
    ''' Stores the condition at the next 1-based slot, growing mCond by 10 spare entries. Before
    ''' overwriting, the new condition is compared with the one from the previous read in that slot.
    ''' A slot beyond mintLastNCond counts as a change without any comparison.
    ''' </summary>
    Private Sub FilterReadEnterToFiltCond(ByVal vNewCond As clsFilterCond, ByRef rblnFilterHasChanged As Boolean)

        With Me

            .mintNCond += 1
            If .mintNCond > .mintMCond Then
                Const M_CHANGE As Short = 10
                .mintMCond = .mintNCond + M_CHANGE
                ReDim Preserve .mCond(.mintMCond)
            End If

            ' Once a change has been seen, further comparisons are skipped.
            If rblnFilterHasChanged Then
            ElseIf .mintLastNCond < .mintNCond Then
                rblnFilterHasChanged = True
            ElseIf Not .mCond(.mintNCond).IsEqualTo(vNewCond) Then
                rblnFilterHasChanged = True
            End If
            .mCond(.mintNCond) = vNewCond

        End With

    End Sub

    ''' <summary>
    ''' Parses one text piece. Without a quote, the trimmed text becomes an equality condition. One
    ''' quoted pair gives a single value, and a second pair gives an inclusive range. A missing
    ''' closing quote is appended to rstrIFilt, which also rewrites the caller's text.
    ''' </summary>
    Private Sub FilterReadTreatString(ByVal vNewCond As clsFilterCond, ByRef rstrIFilt As String)
        Dim i As Integer
        Dim strStrMin As String
        Dim strStrMax As String
        Dim int1stQuotes As Integer
        Dim int2ndQuotes As Integer
        Dim int3rdQuotes As Integer
        Dim int4thQuotes As Integer
        Dim strCompStr As String

        strStrMax = ""
        int1stQuotes = InStr(rstrIFilt, "'")
        If int1stQuotes > 0 Then
            int2ndQuotes = InStr(int1stQuotes + 1, rstrIFilt, "'")
            If int2ndQuotes = 0 Then
                rstrIFilt = rstrIFilt & "'"
                int2ndQuotes = Len(rstrIFilt)
            End If
            strStrMin = Mid(rstrIFilt, int1stQuotes + 1, int2ndQuotes - int1stQuotes - 1)

            ' Example: "'a' - 'm'" sets min a with GreaterOrEqual and max m with LessOrEqual, and
            ' the text is rewritten as "'a' - 'm'".
            int3rdQuotes = InStr(int2ndQuotes + 1, rstrIFilt, "'")
            If int3rdQuotes > 0 Then
                int4thQuotes = InStr(int3rdQuotes + 1, rstrIFilt, "'")
                If int4thQuotes = 0 Then
                    rstrIFilt = rstrIFilt & "'"
                    int4thQuotes = Len(rstrIFilt)
                End If
                strStrMax = Mid(rstrIFilt, int3rdQuotes + 1, int4thQuotes - int3rdQuotes - 1)

                With vNewCond
                    .mstrStrMin = strStrMin
                    .mstrStrMax = strStrMax
                    .meintCompTypeMin = menuCompTypeMin.GreaterOrEqual
                    .meintCompTypeMax = menuCompTypeMax.LessOrEqual
                End With

                rstrIFilt = "'" & strStrMin & "' - '" & strStrMax & "'"

            Else

                ' A quote in the first position means no operator precedes the value, so the
                ' condition is plain equality.
                If int1stQuotes = 1 Then

                    vNewCond.mstrStrMin = strStrMin
                    vNewCond.meintCompTypeMin = menuCompTypeMin.Equal
                    rstrIFilt = "'" & strStrMin & "'"


                Else
                    ' Only the characters <, > and = before the first quote are kept. Example: ">=
                    ' 'k'" yields ">=", and the text is rewritten as ">= 'k'". Text with no
                    ' operator characters becomes "=", and the text is rewritten as just "'k'".
                    strCompStr = ""
                    For i = 1 To int1stQuotes - 1
                        If InStr("><=", Mid(rstrIFilt, i, 1)) > 0 Then
                            strCompStr = strCompStr & Mid(rstrIFilt, i, 1)
                        End If
                    Next i
                    FilterReadCorrectCompStr(strCompStr)
                    If strCompStr = "=" Then
                        rstrIFilt = "'" & strStrMin & "'"
                    Else
                        rstrIFilt = strCompStr & " '" & strStrMin & "'"
                    End If

                    ' strStrMax is still empty on this path; the operator alone decides the
                    ' comparison type.
                    FilterReadSetCompType(vNewCond, strCompStr, strStrMin, strStrMax)

                    vNewCond.mstrStrMin = strStrMin
                    vNewCond.mstrStrMax = strStrMax

                End If
            End If
        Else

            vNewCond.mstrStrMin = Trim(rstrIFilt)
            vNewCond.meintCompTypeMin = menuCompTypeMin.Equal
        End If

    End Sub

End Class
