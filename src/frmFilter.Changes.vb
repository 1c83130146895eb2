Imports VB = Microsoft.VisualBasic

Partial Friend Class frmFilter
    Inherits System.Windows.Forms.Form
#Region "UI-Functions"
#Region "UI Events"
#Region "UI Events Changes"

    '********************
    '*** Changes Tab ***
    '********************


    Private Sub cmdChangeApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeApply.Click

        'An 11.11.2003 nochmals überarbeitet

        Dim blnRead As Boolean
        Dim blnAge As Boolean
        Dim blnLastLearned As Boolean

        Try

            Dim dblToday As Double
            Dim rowVoc As System.Data.DataRow
            Dim intChange As Integer
            Dim intRow As Integer
            Dim euFTThis As genuFT
            Dim strField As String
            Dim strValStr As String
            Dim strValSignOp As String
            Dim intValQuote1 As Integer
            Dim intValQuote2 As Integer
            Dim sngValSingle As Single
            Dim intValInteger As Integer
            Dim clcFilterChange As clsFilterChange
            Dim intVocReset As Integer
            Dim vant_VocRest_SngTodayOfNow As Single
            Dim intNVocAppliedThis As Integer
            Dim intVocID As Integer

            ' Computed once so every entry's age is measured against the same day number. The
            ' time of day is excluded.
            vant_VocRest_SngTodayOfNow = CSng(DblOfDtm(IIfDtm(True, Now.Date, Now)))

            ' A count of zero after the loop means nothing was entered, so the count must
            ' start at zero on every click.
            mintNChange = 0
            'All change-fields are run through one by one:
            For intRow = 0 To mdtabFilter.Rows.Count - 1

                rowVoc = mdtabFilter.Rows.Item(intRow)
                ' An empty cell, or one holding "*" as written by cmdChangeReset_Click, means
                ' no change for that row.
                strValStr = ObjStr(rowVoc.Item(mstrCOL_STR_CHANGE), "", "")
                euFTThis = meintFilterRowFT(intRow)
                strField = mstrFilterRowField(intRow)

                'Only those field where there is a change, are worked on
                If Trim(strValStr) <> "" And Trim(strValStr) <> "*" Then

                    ' The flags are set before the field-type switch. Only the Age/LastLearned
                    ' conflict check after the loop reads them.
                    Select Case euFTThis
                        Case genuFT.Age : blnAge = True
                        Case genuFT.LastLearned : blnLastLearned = True
                    End Select

                    clcFilterChange = New clsFilterChange(strField, euFTThis, VarTypeOfFT(euFTThis))

                    'All available fields are run through part by part:
                    Select Case euFTThis

                        ' The ID is the key and can never be changed in bulk.
                        Case genuFT.VocID : GoTo Continue_NextRow

                        ' Rows of these types never reach ChangeApplyAppendFiltChange1, so
                        ' text entered in them is ignored and adds nothing to mintNChange.
                        Case genuFT.TutBox, genuFT.RefCont, genuFT.VocEntry, genuFT.VocCapt : GoTo Continue_NextRow

                        Case genuFT.Units, genuFT.Book, genuFT.Value, genuFT.LastLearned, genuFT.FirstLearned, genuFT.Age, genuFT.Filter, genuFT.Sort, genuFT.DateCreated, genuFT.DateChanged, genuFT.SelRef, genuFT.SelNum

                            'Edited: 08.12.2003

                            strValStr = ObjStr(mdtabFilter.Rows(intRow).Item(mstrCOL_STR_CHANGE), "", "")  'mstrCOL_STR_VALUE ersetzt durch mstrCOL_STR_CHANGE

                            ' SetNew is the default. An operator prefix below overrides it.
                            clcFilterChange.meintAction = menuChangeAction.SetNew
                            strValSignOp = ""

                            'NOTE: DateTime values are always parsed in non-invariant culture (not an arabic!)

                            strValStr = Trim(strValStr)

                            ' A leading "=" only means set, so "= 5" and "5" are handled the
                            ' same way.
                            If StrBeginsWith(strValStr, "=") Then
                                strValStr = Trim(Mid(strValStr, 2))
                            End If

                            ' Only "+", "*" and "/" are stripped here as operators. Anything
                            ' else, including "-", is left for the checks below.
                            Select Case VB.Left(strValStr, 1)
                                Case "+", "*", "/"
                                    'OK
                                Case Else
                                    GoTo SkipAddMultDiv
                            End Select

                            Select Case VB.Left(strValStr, 1)
                                Case "+"
                                    clcFilterChange.meintAction = menuChangeAction.Add
                                Case "*"
                                    clcFilterChange.meintAction = menuChangeAction.Multiply
                                Case "/"
                                    clcFilterChange.meintAction = menuChangeAction.Divide
                            End Select

                            ' The operator is kept with a trailing space so the rewritten cell
                            ' reads as "+ 5" or "* 2".
                            strValSignOp = VB.Left(strValStr, 1) & " "
                            strValStr = Trim(Mid(strValStr, 2))
SkipAddMultDiv:

                            'Kontrollieren ob negativ
                            If StrBeginsWith(strValStr, "- ") Then
                                ' Subtract is only recognised as "- " with a space. "-3" stays
                                ' a negative number to set, and "- 3" subtracts 3. This check
                                ' runs after a "+", "*" or "/" prefix has been stripped, so it
                                ' overrides any action set above.
                                clcFilterChange.meintAction = menuChangeAction.Subtract
                                strValSignOp = "- "
                                strValStr = Mid(strValStr, Len("- ") + 1)
                            End If

                            Select Case LCase(Trim(strValStr))
                                ' Yes/no words become 1 or 0, and the cell is normalised to
                                ' TRUE or FALSE with the operator kept.
                                Case "true", Ty("wahr§01528§"), "yes", "y", Ty("ja§01529§"), Ty("j§01530§"), "set", Ty("gesetzt§01531§"), "with", Ty("mit§01532§")
                                    'Binärfelder = True setzen - 9.1.02
                                    sngValSingle = 1
                                    strValStr = strValSignOp & "TRUE"
                                Case "false", Ty("falsch§01533§"), "no", Ty("nein§01534§"), Ty("n§01535§"), "not set", Ty("nicht gesetzt§01536§"), "without", Ty("ohne§01537§")
                                    'Binärfelder = false setzen - 9.1.02
                                    sngValSingle = 0
                                    strValStr = strValSignOp & "FALSE"
                                Case Else

                                    Select Case clcFilterChange.meintFieldType
                                        Case genuFT.LastLearned, genuFT.FirstLearned, genuFT.DateCreated, genuFT.DateChanged
                                            ' A date field with no operator is parsed as a date.
                                            ' With an operator, the value is a number of days,
                                            ' so "+ 7" on LastLearned adds 7 to the day number.
                                            If clcFilterChange.meintAction = menuChangeAction.SetNew Then
                                                'Neu 16.10.2004 als Folge von Umstellung auf CultSng:
                                                sngValSingle = CSng(DblOfDtm(CultDtm(strValStr)))
                                                ' The cell is rewritten in culture format so the
                                                ' user sees how the date was read.
                                                strValStr = strValSignOp & CultStr(CultDtm(strValStr), False)
                                            Else
                                                'Könnte eigentlich weg !!!
                                                sngValSingle = CultSng(strValStr, 0)
                                                strValStr = strValSignOp & CultStr(CultDbl(strValStr, 0))
                                            End If
                                        Case Else
                                            sngValSingle = CultSng(strValStr, 0)
                                            strValStr = strValSignOp & CultStr(CultDbl(strValStr, 0))

                                    End Select

                            End Select

                            ' Str fields store nothing here, because this branch handles only
                            ' numeric and date types.
                            Select Case clcFilterChange.meintVarType
                                Case menuVarType.Int
                                    ' CInt rounds half to even, so 2.5 becomes 2 and 3.5
                                    ' becomes 4.
                                    clcFilterChange.mintValInteger = CInt(sngValSingle)
                                Case menuVarType.Sng, menuVarType.Dtm
                                    clcFilterChange.msngValSingle = sngValSingle
                                Case Else
                                    'Kein Fehler-Handling möglich
                            End Select

                            ' Only rows that reach this call, or the one in the text branch,
                            ' become entries of mChange.
                            ChangeApplyAppendFiltChange1(clcFilterChange)

                            '10.01.04 - irrtümlicherweise fehlte mstrCOL_STR_VALUE im Denominator:
                            mdtabFilter.Rows.Item(intRow).Item(mstrCOL_STR_CHANGE) = strValStr


                        Case Else

                            'Text columns
                            strValStr = ObjStr(mdtabFilter.Rows.Item(intRow).Item(mstrCOL_STR_CHANGE), "", "")  'Change ersetzt value

                            ' A "+" prefix selects Add, and one following space is dropped
                            ' too, so "+abc" and "+ abc" give the same text.
                            If StrBeginsWith(strValStr, "+") Then
                                clcFilterChange.meintAction = menuChangeAction.Add
                                strValStr = Mid(strValStr, 2)
                                If StrBeginsWith(strValStr, " ") Then
                                    strValStr = Mid(strValStr, 2)
                                End If
                                strValSignOp = "+ "
                            Else
                                clcFilterChange.meintAction = menuChangeAction.SetNew
                                strValSignOp = ""
                            End If

                            intValQuote1 = InStr(strValStr, "'")
                            intValQuote2 = InStrRev(strValStr, "'")

                            ' The quotes take effect only when there are at least two. The
                            ' text between the first and last quote is used, so "x 'abc' y"
                            ' gives abc. With one quote or none, the whole string is kept.
                            If intValQuote2 > intValQuote1 Then strValStr = Mid(strValStr, intValQuote1 + 1, intValQuote2 - intValQuote1 - 1)

                            clcFilterChange.mstrValStr = strValStr
                            ' The cell is written back wrapped in quotes with its operator.
                            ' Pressing Apply again therefore parses to the same value.
                            strValStr = strValSignOp & "'" & strValStr & "'"

                            ChangeApplyAppendFiltChange1(clcFilterChange)

                            '10.01.04 - irrtümlicherweise fehlte mstrCOL_STR_VALUE im Denominator:
                            mdtabFilter.Rows.Item(intRow).Item(mstrCOL_STR_CHANGE) = strValStr

                    End Select

                End If

                'This goto jumps to the next row of the grid
Continue_NextRow:
            Next intRow

            'mintNChange = 0 heißt, dass es keine Änderungen gab

            If mintNChange = 0 Then
                MsgBox(Ty("Bitte geben Sie an, wie die ausgewählten Vokabeln geändert werden sollen!§01538§"))
                Exit Sub
            End If

            'Es kann kein Alter geändert werden, wenn das letzte Lerndatum auch geändert wird!

            If blnAge And blnLastLearned Then

                ' Age and LastLearned both write sngLastLearned, so changes to both in one run
                ' would overwrite each other. The run stops here before any entry is touched.
                MsgBox(Ty("Bitte beachten Sie, dass 'Alter' und 'Letztes Lerndatum' einer Vokabel immer direkt zusammenhängen (z.B. 'Letztes Lerndatum' vorgestern = 'Alter' 2 Tage).§01539§") & " " & Ty("Sie können daher nur in einer Zeile eine Änderung angeben.§01540§"))

                'Sub wird verlassen, damit der Benutzer die Änderungsdefinition ändern kann:

                For intRow = 0 To mdtabFilter.Rows.Count - 1
                    ' Focus goes to the first Age or LastLearned row so the user can clear one
                    ' of them. The sub then exits.
                    Select Case meintFilterRowFT(intRow)
                        Case genuFT.LastLearned, genuFT.Age
                            Try
                                dgvFilter.CurrentCell = dgvFilter.Rows.Item(intRow).Cells(mstrCOL_STR_CHANGE)
                                SecureSetFocus(dgvFilter)
                            Catch ex As Exception
                                'Kommt vor, wenn die Spalte Änderungen nicht auf dem Schirm erscheint.
                            End Try
                            Exit Sub
                    End Select
                Next intRow

                ' Reached only when neither row could be found in the grid.
                Exit Sub

            End If

            'Manchmal sich rausstellen, dass die aktuelle Filter- und Sortierdefinition nicht mehr aktuell ist
            '(z.B. weil im Suchfenster Filter modifiziert wurde).

            FilterRead(blnRead)

            'Aktuelle Sortier- und Filterdefinition anwenden:

            intNVocAppliedThis = FilterApply(mSelection, gResults)

            'Falls keine Vokabel ausgewählt, wird die Funktion verlassen
            If intNVocAppliedThis = 0 Then
                ' Nothing matches the current criteria, so no entry is changed.
                MsgBox(Ty("Die aktuellen Auswahlkriterien treffen auf keinen Vokabeleintrag in dieser Vokabeldatei zu!§01541§"))
                Exit Sub
            End If

            'Ohne Sanduhr geht es nicht:
            MousePointerHourglass()

            'Für jede Vokabel müssen alle Änderungen durchgeführt werden

            Dim blnTextField As Boolean = False
            Dim blnOtherField As Boolean = False

            'Kontrollieren, ob nur Text- oder Andere Felder zu ändern.

            For intChange = 1 To mintNChange
                ' Only the field types held in gResults set blnOtherField. Every other type
                ' counts as a text field.
                Select Case mChange(intChange).meintFieldType
                    'For these fields a change is possible - I use case for optimization and clearity
                    Case genuFT.Units, genuFT.TutBox, genuFT.Book, genuFT.Value, genuFT.LastLearned, genuFT.FirstLearned, genuFT.Age
                        blnOtherField = True
                    Case Else : blnTextField = True
                End Select
            Next intChange

            ' Stays 0 when neither pass runs.
            intVocReset = 0

            'Werden Zahlen- und Datumsfelder bearbeitet, werden die Ergebnisdaten angepasst und die ChapDirs gelöscht
            If blnOtherField Then

                intVocReset = 0

                'Immer nur eine Vokabel analysieren

                For intVocID = 1 To gVF.mintVocIDMax

                    ' A value of 1 marks an entry selected by FilterApply.
                    If gResults(intVocID) = 1 Then

                        ' Counts every selected ID, even one without a row in mdtabVoc. The
                        ' text pass below counts only rows it finds.
                        intVocReset += 1

                        For intChange = 1 To mintNChange

                            clcFilterChange = mChange(intChange)

                            Select Case clcFilterChange.meintFieldType
                                Case genuFT.Value
                                    ' Value is clamped to 0..100 before CByte, so 90 "+ 20"
                                    ' stores 100 and a negative result stores 0. CByte would
                                    ' throw outside 0..255.
                                    intValInteger = gResults.bytValue(intVocID)
                                    clcFilterChange.ApplyToInteger(intValInteger)
                                    gResults.bytValue(intVocID) = CByte(MinMaxInt(intValInteger, 0, 100))
                                Case genuFT.Age
                                    ' Age is not stored. It is today's day number minus
                                    ' sngLastLearned, so an Age change is turned back into a
                                    ' LastLearned value. For example, with today at 1000 and
                                    ' LastLearned at 995, the age is 5; "+ 3" makes it 8 and
                                    ' stores LastLearned 992.
                                    sngValSingle = vant_VocRest_SngTodayOfNow - gResults.sngLastLearned(intVocID)
                                    clcFilterChange.ApplyToSingle(sngValSingle)
                                    'NOTE: When changing LastLearned with filter, round to change to date
                                    sngValSingle = CSng(Int(sngValSingle + 0.5))
                                    ' Clamping the age at 0 keeps LastLearned from moving past
                                    ' today. The +0.5 followed by Int rounds to whole days, so
                                    ' an age of 2.5 becomes 3.
                                    gResults.sngLastLearned(intVocID) = vant_VocRest_SngTodayOfNow - MaxSng(0, sngValSingle)  ' und kann nicht kleiner 0 sein
                                Case genuFT.FirstLearned
                                    sngValSingle = gResults.sngFirstLearned(intVocID)
                                    clcFilterChange.ApplyToSingle(sngValSingle)
                                    'NOTE: When changing LastLearned with filter, round to change to date
                                    sngValSingle = CSng(Int(sngValSingle + 0.5))
                                    gResults.sngFirstLearned(intVocID) = sngValSingle
                                Case genuFT.LastLearned
                                    sngValSingle = gResults.sngLastLearned(intVocID)
                                    clcFilterChange.ApplyToSingle(sngValSingle)
                                    'NOTE: When changing LastLearned with filter, round to change to date
                                    sngValSingle = CSng(Int(sngValSingle + 0.5))
                                    gResults.sngLastLearned(intVocID) = sngValSingle
                                Case genuFT.Units
                                    intValInteger = gResults.shoUnits(intVocID)
                                    clcFilterChange.ApplyToInteger(intValInteger)
                                    ' Units is clamped to the Short range with 0 as the floor
                                    ' before CShort.
                                    gResults.shoUnits(intVocID) = CShort(MinMaxInt(intValInteger, 0, 32767))
                                Case genuFT.TutBox
                                    'bytTutBox wird nicht geändert
                                Case genuFT.Book
                                    intValInteger = gResults.bytBook(intVocID)
                                    clcFilterChange.ApplyToInteger(intValInteger)
                                    ' Book is clamped to 0 or 1, so "* 5" on 1 still stores 1.
                                    gResults.bytBook(intVocID) = CByte(MinMaxInt(intValInteger, 0, 1))
                            End Select


                        Next intChange

                    End If

                Next intVocID


                ' The chapter counts were built from the old values, so they are dropped once
                ' any numeric or date field may have changed.
                If intVocReset > 0 Then

                    'Either ChapDir or FiltVec changed, reset FiltVec
                    mChapDirs.Clear()

                End If

            End If

            'Die Änderungen in VocData ausführen (alle Textdefinitionen)
            If blnTextField Then
                ' This resets the count, so when both passes run, the message reports the
                ' entries found in the text pass.
                intVocReset = 0
                For intVocID = 1 To gVF.mintVocIDMax
                    If gResults(intVocID) = 1 Then
                        ' Rows.Find requires a primary key on mdtabVoc. Selected IDs with no
                        ' row are skipped.
                        rowVoc = gVF.mdtabVoc.Rows.Find(intVocID)
                        If Not rowVoc Is Nothing Then
                            intVocReset += 1
                            For intChange = 1 To mintNChange

                                clcFilterChange = mChange(intChange)

                                'Folgende Felder gehören nicht dazu
                                Select Case clcFilterChange.meintFieldType
                                    ' These field types are held in gResults and were handled
                                    ' in the pass above.
                                    Case genuFT.Units, genuFT.TutBox, genuFT.Book, genuFT.Value, genuFT.LastLearned, genuFT.FirstLearned, genuFT.Age
                                        GoTo SkipLine
                                End Select

                                Select Case clcFilterChange.meintVarType
                                    Case menuVarType.Int
                                        intValInteger = ObjInt(rowVoc.Item(clcFilterChange.mstrField), 0, 0)
                                        clcFilterChange.ApplyToInteger(intValInteger)
                                        rowVoc.Item(clcFilterChange.mstrField) = intValInteger
                                    Case menuVarType.Sng
                                        sngValSingle = ObjSng(rowVoc.Item(clcFilterChange.mstrField), 0, 0)
                                        clcFilterChange.ApplyToSingle(sngValSingle)
                                        rowVoc.Item(clcFilterChange.mstrField) = sngValSingle
                                    Case menuVarType.Dtm
                                        ' Dates are converted to day numbers so the operators
                                        ' work in days, then converted back to a date.
                                        dblToday = DblOfDtm(ObjDtm(rowVoc.Item(clcFilterChange.mstrField)))
                                        clcFilterChange.ApplyToDouble(dblToday)
                                        rowVoc.Item(clcFilterChange.mstrField) = DtmOfDbl(dblToday)
                                    Case menuVarType.Str
                                        strValStr = ObjStr(rowVoc.Item(clcFilterChange.mstrField), "", "")
                                        clcFilterChange.ApplyToString(strValStr)
                                        rowVoc.Item(clcFilterChange.mstrField) = strValStr
                                End Select

SkipLine:
                            Next intChange

                        End If
                    End If
                Next intVocID
                rowVoc = Nothing
            End If

            If intVocReset = 1 Then
                ' A separate text is used for the singular case.
                MsgBox(Ty("Die Änderungen wurden an 1 Vokabel durchgeführt.§01542§"))
            Else
                MsgBox(Tx(Ty("Die Änderungen wurden an ~1 Vokabeln durchgeführt.§01543§"), CultStr(intVocReset)))
            End If

            'Die aktuellen Kriterien und Definitionen gelten noch für gResults
            FilterShowCount(IIfSho(BlnOfChk(chkFilterCount), 2, 0))

        Catch ex As Exception

            ErrorMsg(genuErrorLevel.High, ex, "", "")

        Finally

            'Maus-Sanduhr am Schluss rückwärts formen.

            MousePointerDefault()

        End Try

    End Sub

    Private Sub cmdChangeDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeDelete.Click

        'Alle Vokabeln entfernen, die die aktuellen Auswahlkriterien erfüllen.

        Try

            ' CalcNVoc runs first so the comparison with mintNVoc decides correctly between
            ' the "all entries" prompt and the count prompt.
            Dim blnRead As Boolean
            Dim intVocD As Integer
            Dim rowVoc As System.Data.DataRow
            Dim intNVocAuswahl As Integer
            Dim intNVocWeg As Integer
            Dim strDelPrompt As String

            'Damit eine löschbare Vokabel gefunden wird

            gVF.CalcNVoc()

            'Aktuelle Filter- und Index-Definitionen für gResults übernehmen

            FilterRead(blnRead)

            'Aktuelle Sortier- und Filterdefinition anwenden:

            intNVocAuswahl = FilterApply(mSelection, gResults)

            'Falls keine Vokabel auszuwählen ist:

            If intNVocAuswahl > 0 Then
                'Rückfrage ob wirklich löschen?
                If intNVocAuswahl >= gVF.mintNVoc Then strDelPrompt = Ty("Sind Sie sicher, dass Sie alle Vokabeln dieser Vokabeldatei unwiderruflich löschen möchten?§01544§") Else If intNVocAuswahl = 1 Then strDelPrompt = Ty("Sind Sie sicher, dass Sie die ausgewählte Vokabel unwiderruflich löschen möchten?§01545§") Else strDelPrompt = Tx(Ty("Sind Sie sicher, dass Sie die ausgewählten ~1 Vokabeln unwiderruflich löschen möchten?§01546§"), CultStr(intNVocAuswahl))
                ' Only Yes proceeds. No and Cancel both leave without deleting.
                Select Case MsgBox(strDelPrompt, MsgBoxStyle.YesNoCancel, Ty("Vokabeln löschen§01547§"))
                    Case MsgBoxResult.Yes
                        'OK soll gelöscht werden
                    Case Else
                        Exit Sub
                End Select
            Else
                ' This separates an empty file from criteria that match nothing.
                If gVF.mintNVoc = 0 Then
                    MsgBox(Ty("Diese Vokabeldatei enthält noch keine Vokabeln!§01548§"))
                Else
                    MsgBox(Ty("Die aktuellen Auswahlkriterien treffen auf keinen Vokabeleintrag in dieser Vokabeldatei zu!§01549§"))
                End If
                Exit Sub
            End If

            intNVocWeg = 0
            For intVocD = 1 To gVF.mintVocIDMax
                If gResults(intVocD) Then
                    rowVoc = gVF.mdtabVoc.Rows.Find(intVocD)
                    If Not IsNothing(rowVoc) Then
                        'Löschen
                        rowVoc.Delete()
                        intNVocWeg += 1
                    End If
                End If
            Next intVocD
            rowVoc = Nothing

            If intNVocWeg > 0 Then
                ' The index timestamp is updated only when at least one row was removed.
                gVF.IndexDateTimeSet()
            End If

            'Damit die Anzahl Vokabeln nicht um die Anzahl gelöschter Vokabeln falsch ist:

            gVF.CalcNVoc()

            'Die aktuelle Anzahl Vokabeln anzeigen

            gStatus.Show()

            If intNVocWeg = 1 Then
                MsgBox(Ty("1 Vokabel wurde gelöscht.§01550§"))
            Else
                MsgBox(Tx(Ty("~1 Vokabeln wurden gelöscht.§01551§"), CultStr(intNVocWeg)))
            End If

            'Die aktuellen Kriterien und Definitionen gelten noch für gResults
            FilterShowCount(IIfSho(BlnOfChk(chkFilterCount), 2, 0))

        Catch ex As Exception

            ErrorMsg(genuErrorLevel.High, ex, "", Ty("Fehler beim Löschen der Vokabeln!§01552§"))

        End Try

    End Sub

    Private Sub cmdChangeDouble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeDouble.Click

        'Alle Vokabeln als Kopie am Ende der Vokabelliste anfügen

        Try

            ' Selection, confirmation and empty-file handling follow the same pattern as
            ' cmdChangeDelete_Click.
            Dim blnRead As Boolean
            Dim dcm As System.Data.DataColumn
            Dim rowVocSource As System.Data.DataRow = Nothing
            Dim rowVocTarget As System.Data.DataRow = Nothing
            dcm = Nothing
            Dim intNVocDoubledHere As Integer
            Dim intNVocAuswahl As Integer
            Dim strPrompt As String
            Dim intVocID_Copy As Integer 'Records the copy index in the loop

            'Damit die richtige Anzahl kopierbarer Vokabeln gefunden wird

            gVF.CalcNVoc()

            'Aktuelle Filter- und Index-Definitionen für gResults übernehmen

            FilterRead(blnRead)

            'Aktuelle Sortier- und Filterdefinition anwenden:

            intNVocAuswahl = FilterApply(mSelection, gResults)

            If intNVocAuswahl > 0 Then

                'Rückfrage ob wirklich kopieren?

                If intNVocAuswahl >= gVF.mintNVoc Then
                    strPrompt = Ty("Sind Sie sicher, dass Sie Kopien aller Vokabeln dieser Vokabeldatei am Ende der Vokabelliste anfügen möchten?§01553§")
                ElseIf intNVocAuswahl = 1 Then
                    strPrompt = Ty("Sind Sie sicher, dass Sie eine Kopie der ausgewählten Vokabel am Ende der Vokabelliste anfügen möchten?§01554§")
                Else
                    strPrompt = Tx(Ty("Sind Sie sicher, dass Sie Kopien der ausgewählten ~1 Vokabeln am Ende der Vokabelliste anfügen möchten?§01555§"), CultStr(intNVocAuswahl))
                End If
                Select Case MsgBox(strPrompt, MsgBoxStyle.YesNoCancel, Ty("Vokabeln verdoppeln§01556§"))
                    Case MsgBoxResult.Yes
                        'OK soll kopiert werden
                    Case Else
                        ' Only Yes proceeds. No and Cancel both leave without copying.
                        Exit Sub
                End Select
            Else
                If gVF.mintNVoc = 0 Then
                    MsgBox(Ty("Diese Vokabeldatei enthält noch keine Vokabeln!§01557§"))
                Else
                    MsgBox(Ty("Die aktuellen Auswahlkriterien treffen auf keinen Vokabeleintrag in dieser Vokabeldatei zu!§01558§"))
                End If
                Exit Sub
            End If

            '30.12.2003

            intNVocDoubledHere = 0

            ' gResults is sized to the current highest ID plus intFilterCount, so the keys of
            ' new copies can be indexed below.
            gResults.ReDimResult(gVF.mintVocIDMax + gResults.intFilterCount)

            'the loop adds new records with current date as the last row of the
            'vocabulary table.
            For intVocID_Copy = 1 To gVF.mintVocIDMax
                ' A VB For loop evaluates its upper bound once. Copies get IDs above the
                ' original mintVocIDMax, so they are never visited and copied again in this
                ' loop.
                If gResults(intVocID_Copy) Then

                    rowVocSource = gVF.mdtabVoc.Rows.Find(intVocID_Copy)
                    If Not rowVocSource Is Nothing Then

                        'It is possible that the add vocabulary entry exceeds the vocabulary limit
                        If Not gAccess.AllowsNewEntry(gVF.mdtabVoc, True) Then

                            'Do not copy any further records and exit the loop
                            Exit For

                        Else

                            'Compute the vocabulary ID of the copy
                            gVF.CalcVocIDMax(gResults)
                            ' The highest ID is recomputed before every copy, so each new row
                            ' gets a fresh key one above the current maximum.
                            Dim intVocID_CopyKey As Integer = gVF.mintVocIDMax + 1

                            'Generate the new record
                            rowVocTarget = gVF.mdtabVoc.NewRow
                            ' Nr is the key and is set explicitly. Every other column is
                            ' copied from the source row.
                            rowVocTarget("Nr") = intVocID_CopyKey
                            For Each dcm In rowVocSource.Table.Columns
                                If dcm.ColumnName <> "Nr" Then
                                    rowVocTarget(dcm) = rowVocSource(dcm)
                                End If
                            Next
                            ' A copy counts as newly created today, not as a duplicate of the
                            ' source's dates.
                            rowVocTarget("DateCreated") = IIfDtm(True, Now.Date, Now)
                            rowVocTarget("DateChanged") = IIfDtm(True, Now.Date, Now)

                            ' The index timestamp is updated for each copy before the row is
                            ' added.
                            gVF.IndexDateTimeSet()

                            'Add to  the result table
                            gResults(intVocID_CopyKey) = 1
                            ' Each copy is marked as selected, and its sort position is its
                            ' own ID.
                            gResults.intSort(intVocID_CopyKey) = intVocID_CopyKey

                            'Add to vocabulary data table
                            gVF.mdtabVoc.Rows.Add(rowVocTarget)

                            'Count the number of copied vocabulary
                            intNVocDoubledHere += 1
                        End If
                    End If
                End If
            Next intVocID_Copy

            'Damit die Anzahl Vokabeln nicht um die Anzahl geänderter Vokabeln falsch ist:

            gVF.CalcNVoc()

            'Die aktuelle Anzahl Vokabeln anzeigen

            gStatus.Show()

            If intNVocDoubledHere = 1 Then
                MsgBox(Ty("1 Vokabel wurde verdoppelt.§01559§"))
            Else
                MsgBox(Tx(Ty("~1 Vokabeln wurden verdoppelt.§01560§"), CultStr(intNVocDoubledHere)))
            End If

            ' Recomputed after the loop so mintVocIDMax includes the last copy.
            gVF.CalcVocIDMax(gResults)

            'Die aktuellen Kriterien und Definitionen gelten noch für gResults
            FilterShowCount(IIfSho(BlnOfChk(chkFilterCount), 2, 0))

        Catch ex As Exception

            ErrorMsg(genuErrorLevel.High, ex, "", Ty("Fehler beim Verdoppeln der Vokabeln!§01561§"))

        End Try

    End Sub

    Private Sub cmdChangeReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeReset.Click
        'Resets the changes table in the filter/sort window

        For Each rowFilter As System.Data.DataRow In mdtabFilter.Rows
            ' "*" is the value the apply loop treats as no change.
            rowFilter.Item(mstrCOL_STR_CHANGE) = "*"
        Next

    End Sub

#End Region
#Region "UI Events ChapDirs Tab"
    ''' <summary>
    ''' This does nothing while mblnChanging blocks change events. The chapter counts are
    ''' prepared only when they are not yet made.
    ''' </summary>
    Private Sub cmdChapDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChapDir.Click

        'Den ausgewählten Filter anwenden oder nicht

        If mblnChanging Then Exit Sub

        '17.02.04

        If Not mChapDirs.blnMade Then ChapDirPrepare()

        ChapDirShowCount(2)
        ShowElements(False)

    End Sub
#End Region
#End Region
#Region "UI Designer Generated"
#End Region
#End Region
#Region "Variables and constants"


    '*** Filterdialog (nur für frmFilter):
    'ChapDirs: Mittels Filter erzeugter Vektor der aktuellen ChapDirs

    'Selections

    'Change-table variable strings

    '*** Data ***
    'Variables for data datatable

    'Column name for DataColumn of type String

#End Region

End Class
