#Region "Option Statements"
Option Explicit On
#End Region

Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region 'Variables

#Region "Designer Objects"

#End Region 'Designer Objects

#Region "Timer"
#End Region 'Timer

#Region "Functions and Subs"
    Private Sub SetVsbNumMinMaxLarge()

        Try
            'statt ValueChanged abfangen:
            mblnChangingVsbNum = True

            Call ScrollBarMinMaxLarge(vsbNum, 0, CurVocCount - 1, vsbNum.LargeChange)

            Exit Try
        Catch exc As Exception

        Finally
            mblnChangingVsbNum = False

        End Try
    End Sub

    Private Sub CboCatTableEvaluate()
        'Ergänzt die Kategorie-Liste durch die Kategorien der beiden folgenden ComboBoxen
        'Display the content of the VFs in the ComboBoxes

        Dim i As Integer
        Dim Start As Integer
        Dim Ende As Integer
        Dim shoColCount As Short 'Anzahl der angezeigten vokabelspezifischen Kategorien
        Dim intColCellWidth As Integer 'Breite der Kategorieanzeigefelder
        Dim tabRef As DataTable
        ' This local array hides the field of the same name. Inside this method the bare name
        ' means the local copy, and only the "Me." assignment further down writes to the field.
        ' The field keeps what ResetVirtualDgvCat left in every slot past shoColCount.
        Dim mVirtualDgvCat(3) As clsVirtualDgvCat

        '(1.) Alle dgvEdit.DataSources löschen, denn wenn die letzten angezeigten dgvCat sichtbar bleiben (beim Wechsel aus einer anderen Registerkarte), verwechselt er die Profil- und Stamm- Texttabellen (diese Probleme können ab ReadOnly auftreten)

        For i = 1 To 3
            Call ResetVirtualDgvCat(i)
        Next i

        ' While the counter is above zero, the SelectedIndex changes made by SetCbo here are meant
        ' not to trigger a new evaluation.
        mintChanging += 1

        '(2.) die nicht ausgewählten durch die dahinter folgenden ersetzen
        For i = 1 To 2
            ' SelectedIndex 0 means no category. Each successor is shifted one box to the left and
            ' the last box is cleared. For example, (none, A, B) becomes (A, B, none).
            If cboCatTable(i).SelectedIndex = 0 Then
                'zur Zeit nicht ausgewähltes Feld: Nachfolger kopieren
                'Feldinhalte nachziehen und weitermachen bis zum Schluß
                For Start = i To 2
                    Call SetCbo(cboCatTable(Start), cboCatTable(Start + 1).SelectedIndex)
                Next Start
                cboCatTable(3).SelectedIndex = 0
            End If
        Next i
        '(3.) eine ComboBox nur anzeigen, wenn in der vorherigen etwas ausgewählt ist
        For i = 2 To 3
            ' A box shows only if the previous box has a selection and the list holds more than i
            ' items.
            cboCatTable(i).Visible = ((cboCatTable(i - 1).SelectedIndex > 0) And (cboCatTable(i - 1).Items.Count > i))
        Next i 'i

        mintChanging -= 1

        '(4.) alle FT- Variablen gleich 0 (=unknown) setzen

        'dgvVoc/Edit Field Titles
        Dim strSetEditAdd As String
        strSetEditAdd = ""

        For i = 1 To 3
            meintDgvEditFT(i) = genuFT.Unknown
            mstrDgvEditFName(i) = ""
        Next i 'i

        '(5.) alle FT- Variablen setzen
        'Existieren die zugehörigen Variablen?
        For i = 1 To 3
            If cboCatTable(i).SelectedIndex > 0 Then
                If mintMCboCatTableType > 0 Then
                    ' The type table is indexed by SelectedIndex and shared by all three boxes, so
                    ' every box must list its items in the same order. If mintMCboCatTableType is
                    ' 0, the type stays Unknown, the Case Else branch runs and nothing is
                    ' appended.
                    meintDgvEditFT(i) = meintCboCatTableType(cboCatTable(i).SelectedIndex)
                End If 'OptionCboText hat bereits für jedes verfügbare Item im MElement-Modus die .type- Variable angelegt
                '.type- Variable gilt füe alle ComboBoxes, in allen ComboBoxes muss, wenn sinnvoll, das selbe Item ausgewählt sein
                'Zusatz im edit- FieldText zusammengeführte Expression
                Select Case meintDgvEditFT(i)
                Case genuFT.SelRef
                    ' For a SelRef category named "Farbe" this appends "{Farbe.[Farbe]}". The
                    ' other handled types append "{Voc.[Name]}".
                    strSetEditAdd = strSetEditAdd & "{" & cboCatTable(i).Text & ".[" & cboCatTable(i).Text & "]}"
                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    strSetEditAdd = strSetEditAdd & "{Voc.[" & cboCatTable(i).Text & "]}"
                Case Else
                    Call UnexpectedCase("")
                End Select
            End If
        Next i 'i

        ' The same string is stored in the user options and read back by CboCatTableSet, so both
        ' parsers must keep matching this format.
        gVFUserOpt.mstrSetEditAdd = strSetEditAdd

        '(6.) neue Daten laden
        If strSetEditAdd = "" Then
            For i = 1 To 3
                Me.dgvEdit(i).Visible = False
            Next i 'i
            ' With no category grids, the vocabulary grid moves up into their space and fills the
            ' tab down to an 8 px margin.
            dgvVoc.Top = dgvEdit(1).Top
            dgvVoc.Height = Me.tabEdit.Height - tabEdit.ItemSize.Height - Pix(8) - dgvVoc.Top
        Else
            intColCellWidth = 0

            dgvVoc.Height = Me.tabEdit.Height - tabEdit.ItemSize.Height - (dgvEdit(1).Top + dgvEdit(1).Height + Pix(8)) - Pix(8)
            dgvVoc.Top = dgvEdit(1).Top + dgvEdit(1).Height + Pix(8)


            shoColCount = 0

            Do
                shoColCount = shoColCount + 1
                ' This parse relies on the "{...[Name]}" format built above. It takes the text
                ' between the first "[" and the first "]", then drops everything up to that "]".
                ' For example, "{Voc.[Level]}{Farbe.[Farbe]}" yields "Level", then "Farbe".
                Start = InStr(strSetEditAdd, "[") 'first character of Category Name
                Ende = InStr(strSetEditAdd, "]") 'last character of Category Name
                If Ende > Start + 1 Then
                    mstrDgvEditFName(shoColCount) = Mid(strSetEditAdd, Start + 1, Ende - Start - 1)
                    tabRef = gVF.mdset.Tables(mstrDgvEditFName(shoColCount))

                    '(1.) dem aktuellen Datengrid das passende virtuelle Gegenstück zuweisen
                    mVirtualDgvCat(shoColCount) = New clsVirtualDgvCat(tabRef, meintDgvEditFT(shoColCount))
                    strSetEditAdd = Mid(strSetEditAdd, Ende + 1)
                Else
                    shoColCount = shoColCount - 1
                End If
            Loop While Not (Ende = 0 Or shoColCount > 2)

            'Make all visible dgvEdit the same width:
            If shoColCount > 0 Then
                ' The boxes share the width of dgvVoc with 8 px gaps. For example, width 598 with
                ' three grids gives (598 - 16) / 3 = 194, lefts at L, L+202 and L+404, and a right
                ' edge at L+598. The quotient is rounded to Integer, so other widths can shift the
                ' span by a pixel.
                intColCellWidth = (dgvVoc.Width - Pix(8) * (shoColCount - 1)) / shoColCount

                'Verschiebungen, die durch Umstellung der sichtbaren Dg´s anfallen
                For i = 1 To shoColCount
                    dgvEdit(i).Width = intColCellWidth
                    dgvEdit(i).Left = dgvEdit(1).Left + (intColCellWidth + Pix(8)) * (i - 1)
                    cboCatTable(i).Left = dgvEdit(i).Left
                Next i 'i
                If shoColCount < 3 Then
                    'Auszuwertende Feldkombination im 1., 2. oder 3. Datengrid beenden: Rechtsbündig ausrichten
                    cboCatTable(shoColCount + 1).Left = dgvVoc.Left + dgvVoc.Width - cboCatTable(shoColCount + 1).Width
                End If
            End If

            For i = 1 To 3
                'die ersten shoColCount dgvEdit initialisieren
                dgvEdit(i).Visible = (i <= shoColCount)
                If i <= shoColCount Then
                    Call RefreshDgvCat(dgvEdit(i), mVirtualDgvCat(i))
                    mVirtualDgvCat(i).SetColWidth(dgvEdit(i), 24, 24, mintGRID_ID_COLUMN_WIDTH_PX)
                    mVirtualDgvCat(i).SetReadOnly(dgvEdit(i))
                    Me.mVirtualDgvCat(i) = mVirtualDgvCat(i)
                End If
            Next i
        End If
    End Sub

    Private Sub CboCatTableSet()
        'Show the current selections of VFUserOpt & VF
        Dim lngChanging As Integer
        Dim shoCoutComb As Integer
        Dim strSetEditAdd As String
        Dim Start As Integer
        Dim Ende As Integer
        Dim ValueToFind As String
        Dim CurFound As Integer

        Try


            'Get // merken
            lngChanging = mintChanging 'Save programm vars
            ' The old value is kept so the error path can restore the counter exactly.
            mintChanging = mintChanging + 1 'Prevent Eventloops


            strSetEditAdd = gVFUserOpt.mstrSetEditAdd
            shoCoutComb = 1
            Do
                Start = InStr(strSetEditAdd, "[")
                Ende = InStr(strSetEditAdd, "]")
                If Ende > Start + 1 Then
                    ValueToFind = Mid(strSetEditAdd, Start + 1, Ende - Start - 1)
                    ' Saved names missing from the list are skipped, and the next name is tried on
                    ' the same box. The loop ends when no "]" remains or three boxes are filled.
                    For CurFound = 0 To Me.cboCatTable(shoCoutComb).Items.Count - 1
                        If ObjStr(Me.cboCatTable(shoCoutComb).Items(CurFound), "", "") = ValueToFind Then
                            Call SetCbo(Me.cboCatTable(shoCoutComb), CurFound)
                            Me.cboCatTable(shoCoutComb).Visible = True
                            shoCoutComb = shoCoutComb + 1
                            Exit For
                        End If
                    Next CurFound
                    strSetEditAdd = Mid(strSetEditAdd, Ende + 1)
                End If
            Loop While Not (Ende = 0 Or shoCoutComb > 3)

            mintChanging = mintChanging - 1 'Restore program vars


        Catch exc As Exception
            mintChanging = lngChanging

            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", Ty("Fehler beim Anzeigen der Zusatzkategorien§00768§"))

        End Try
    End Sub

    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.Enter
        'So kann der Anwender nur ein (zuletzt angeklicktes) Suchfeld auswählen: Ändert jemand durch Klicken verschiedene Suchfelder, bevor die Starttaste gedrückt wird, wird auch0044 nur das letzte durchsucht.
        txtLastSearchFocus = Me.txtSearch
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        'Enter wird auch gedrückt, wenn der Focus im letzten Suchfeld liegt
        If e.KeyChar = ChrW(13) Then
            ' Enter starts the search only when the button is usable. Handled then stops the key
            ' from being processed further.
            If Me.cmdSearch.Visible And Me.cmdSearch.Enabled Then
                cmdSearch_Click(Me.cmdSearch, New System.EventArgs())
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtReplace_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtReplace.Enter
        txtLastSearchFocus = Me.txtReplace
    End Sub

    Private Sub KeyDownCheckNEW(ByRef rshoKeyCode As Short, ByVal rshoShift As Short)
        Call DoNothingWith(Me)
    End Sub

    Private Sub MediaPlay()
        Dim eintMTView As genuMTView
        Dim objCurEntry As clsCurEntry
        Dim objVFocMElem As clsVMedElem
        Dim objVMeds As clsVMeds = Nothing

        objCurEntry = clsCurEntry.mFocEntry

        ' Playback needs a focused entry, a media set and a focused media element. Each missing
        ' one ends with a message, except a missing entry, which returns silently.
        If objCurEntry Is Nothing Then Exit Sub
        objVMeds = objCurEntry.Focus.CurMeds
        'Hole den aktiven Inhalt der Feldanzeige:
        If objVMeds Is Nothing Then
            MsgBox(Ty("Bitte klicken Sie in eines der Felder unter Media, um deutlich zu machen, welche Media-Datei Sie hören oder ansehen möchten!§00769§"))
            Exit Sub
        End If
        objVFocMElem = objCurEntry.Focus.CurMedElem
        If Not objVFocMElem Is Nothing Then
            eintMTView = MedTypeViewOfMedType(objVFocMElem.ParentMedType.Type)
        Else
            MsgBox(Ty("Dieser Text ist mit keiner Media-Datei dieses Typs verknüpft!§00770§"))
            Exit Sub 'kein MElem des gleichen Typs verknüpft
        End If
        'gestartet: medA, medV ganz normal laden und Zeit merken, zu der der Aufruf erfolgte
        Select Case eintMTView
        Case genuMTView.Aud, genuMTView.Pic, genuMTView.Vid, genuMTView.Txt
            ' In Stack speichern, danach CurMed aufrufen
            Call clsMedia.PlayCall(gVF, Nothing, clsCurEntry.mintFocPart, genuCT.Irrelevant, eintMTView, objVMeds, True, True, False)
        ' Other view types play nothing.
        Case Else
            'Should not occur
        End Select
    End Sub

    Friend Sub mmuCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmuCancel.Click
        'Resets the program to the state the VF was critically changed
        Dim strMsg As String

        'Send cancel finish request
        strMsg = Ty("Warnung: Mit dieser Schaltfläche gehen alle Eingaben und Änderungen, die Sie seit dem Aufrufen der Bearbeiten-Funktion an der Vokabeldatei vorgenommen haben, verloren.§00771§")
        strMsg = strMsg & Chr(13) & Chr(10) & Chr(13) & Chr(10)
        strMsg = strMsg & Ty("Sind Sie sicher, dass Sie alle Eingaben und Änderungen verwerfen möchten?§00772§")
        ' DefaultButton3 makes Cancel the default, so pressing Enter does not discard.
        Select Case MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton3, Ty("Warnung§00773§"))
        Case MsgBoxResult.Cancel, MsgBoxResult.No
            'No DBEdit Cancel should occur
            Exit Sub
        Case MsgBoxResult.Yes
            ' Edits are discarded and the program continues.
            Me.CloseForm(False, True)
        End Select
    End Sub

    Friend Sub CloseForm(ByVal vblnSaveChanges As Boolean, vblnContinueProgram As Boolean)
        'Abschlußarbeiten und Rückkehr in Frame:
        Dim blnIsEmpty As Boolean
        Dim rowVocCurRow As DataRow = Nothing
        Dim i As Integer
        Dim intCOUNTER As Integer
        Dim shoResult As genuVFOpenError

        Call MousePointerHourglass()

        If Me.tabEdit.SelectedTab Is Me.tpgEntry Then FocusSetAway()

        mintCurVocID = 0

        If vblnSaveChanges Then
            Try
                If gWinOpt.mblnEditDelEmptyEntries Then
                    'alle leeren Einträge am Ende der Tabelle löschen
                    i = gVF.mdtabVoc.Rows.Count - 1
                    Do
                        ' Rows are examined from the end only. The first non-empty row stops the
                        ' loop, and empty rows before it are kept.
                        If i < 0 Then Exit Do
                        rowVocCurRow = gVF.mdtabVoc.Rows(i)
                        blnIsEmpty = True
                        'überprüfen, ob die entsprechende Vokabel in allen Einträgen leer ist
                        For intCOUNTER = 1 To 2 'VocC0, VocC1
                            'den Entrytext erstmal laden

                            'untersuchen:
                            If Not EntryIsEmpty(ObjStr(rowVocCurRow(gVF.mstrCOL_STR_ENT(intCOUNTER)), "", "")) Then
                                blnIsEmpty = False
                                Exit For
                            End If
                        Next intCOUNTER

                        'Sollte die Reihe nicht leer sein, dann abbrechen; eine Reihe muß stets erhalten bleiben.
                        If Not blnIsEmpty Or i <= 0 Then Exit Do

                        rowVocCurRow.Delete()
                        i = i - 1
                    Loop
                    rowVocCurRow = Nothing

                    'In Datenbank aktualisieren
                    gVF.CalcNVoc()
                    gVF.CalcVocIDMax(gResults) 'Change NSets
                    gStatus.Show()
                End If
            Catch exc As Exception
            End Try
            ' Any error in the cleanup above is swallowed, so the ID maximum and the user data are
            ' still computed and saved.
            gVF.CalcVocIDMax(gResults)
            Call SaveUser(gUser)
        End If

        ' Playback stops before the grids and VPs are released.
        Call clsMedia.StopAudio()
        Call clsMedia.StopVideo()

        Call OptionsGet()
        Call ResetVirtualDgvs()
        ' ClearVP must run before the user file is saved or reloaded below.
        Call ClearVP()


        If vblnSaveChanges Then
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)

            'If someone else got READONLY Access. Probability is very nearely zero.
            If gVF.HasWriteAccess() Then gAct.SaveVF(gVF, gUser, False)
        End If


        shoResult = gVF.SetReadAccess()

        ' When discarding, the file is reloaded from disk, and that result replaces the one from
        ' SetReadAccess. This reload is what undoes the edits.
        If Not vblnSaveChanges Then shoResult = gAct.LoadVT3VF(gVF, gUser, gVFUserOpt, gResults, PathOf(gAct.PathFile), gAct.FileAndSuffix, False)

        If vblnContinueProgram Then
            Call FormHide(Me, genuForm.DBEdit, mblnActivated)
            ' The menu chosen depends on whether the file opened without error.
            If shoResult = genuVFOpenError.None Then
                gfrmFrame.ShowMenu(3, 3)
            Else
                gfrmFrame.ShowMenu(1, 2)
            End If

        Else
            ' Without continuing, the whole program shuts down.
            Call gfrmFrame.ShutDown()

        End If

    End Sub

    Friend Sub ClearVP()
        'Cuts the inner connection to all VPs and Supplies fresh VPs
        'Needs to be called, before the VFUser is disposed of
        mVPView(1) = New clsVP
        mVPView(2) = New clsVP
    End Sub

#Region "Program Menu"
    Private Sub mmuEditTableFillDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditTableFillDown.Click
        Call EditTableFill(True)
    End Sub

    Private Sub mmuEditTableFillup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmuEditTableFillUp.Click
        Call EditTableFill(False)
    End Sub

    Private Sub EditTableFill(ByVal vblnDown As Boolean)
        'Assumes: vblnDown = True -> fill down, vblnDown = False -> fill up
        Dim objCell As System.Windows.Forms.DataGridViewCell
        Dim eintFT As genuFT 'the column field type of the current dgv
        Dim intSearchedCell As Integer 'Copy value
        Dim intCol As Integer
        Dim intMin As Integer
        Dim intMax As Integer
        Dim objValue As Object
        Dim selSelCol As System.Windows.Forms.DataGridViewSelectedCellCollection 'ausgewählte Zellen (Konstante)
        Dim intVocID As Integer
        Dim intCellVocID As Integer
        Dim strTitle As String
        Dim strColName As String 'Name of the column in the dgvVoc


        'Assign title, pn it by language
        If vblnDown Then
            strTitle = Ty("Zellen nach unten ausfüllen§§")
        Else
            strTitle = Ty("Zellen nach oben ausfüllen§§")
        End If

        'only if dgvVoc has the focus
        If Not Me.ActiveControl Is dgvVoc Then
            MsgBox(Ty("Bitte markieren Sie mehrere Zellen einer Spalte in der Vokabeltabelle!§§"), MsgBoxStyle.OkOnly, strTitle)
            Exit Sub
        End If

        'Get the list of selected cells //
        selSelCol = dgvVoc.SelectedCells

        If selSelCol Is Nothing OrElse selSelCol.Count <= 0 Then
            Call clsAudio.PlayErrorSound()
            Exit Sub
        End If

        'Get the range of selected cells // ensure that exactly one column is selected
        intCol = -1
        ' These sentinels let the first cell set both the minimum and the maximum.
        intMin = Int32.MaxValue
        intMax = Int32.MinValue
        For Each objCell In selSelCol
            If intCol < 0 Then
                intCol = objCell.ColumnIndex
            ElseIf intCol <> objCell.ColumnIndex Then
                'error: More than one column selected
                intCol = -1
                Exit For
            End If

            intSearchedCell = objCell.RowIndex
            If intSearchedCell < intMin Then
                intMin = intSearchedCell
            End If
            If intSearchedCell > intMax Then
                intMax = intSearchedCell
            End If
        Next objCell

        'Check the read conditions
        If intCol < 0 Then
            'Mehr als 1 Spalte markiert
            MsgBox(Ty("Diese Funktion kann nicht aufgerufen werden, wenn die Zellen verschiedener Spalten markiert sind!§§"), MsgBoxStyle.OkOnly, strTitle)
            Exit Sub
        End If

        ' Equal bounds mean only one row is selected, and there would be nothing to fill.
        If intMin = intMax Then
            'Mehr als 1 Zelle muss markiert sein
            MsgBox(Ty("Bitte markieren Sie mehrere Zellen einer Spalte!§§"), MsgBoxStyle.OkOnly, strTitle)
            Exit Sub
        End If

        ' All selected cells share one column here, and only the first one is checked.
        If selSelCol(0).ReadOnly Then
            'Es handelt sich um eine Spalte, die nicht bearbeitet werden soll.
            MsgBox(Ty("Diese Funktion steht für diese Spalte nicht zur Verfügung.§§"), MsgBoxStyle.OkOnly, strTitle)
            Exit Sub
        End If

        'Get the field type of the column
        strColName = dgvVoc.Columns(intCol).Name
        eintFT = mVirtualDgvVoc.ColumnOfName(strColName).meintFT
        Select Case eintFT
        Case genuFT.VocID, genuFT.VocEntry, genuFT.VocCapt
            MsgBox(Ty("Diese Funktion steht für diese Spalte nicht zur Verfügung.§§"), MsgBoxStyle.OkOnly, strTitle)
            Exit Sub
        Case Else

            'Get the vocabulary whose value is copied
            If vblnDown Then
                ' mSelection.mintVocID is indexed by grid row + 1. Filling down copies from the
                ' topmost selected row, filling up from the bottommost. For example, with rows 4
                ' to 7 selected, filling down copies row 4 into rows 5, 6 and 7.
                intVocID = mSelection.mintVocID(intMin + 1)
            Else
                intVocID = mSelection.mintVocID(intMax + 1)
            End If
            ' With no vocabulary at the source row, only the error sound plays.
            If intVocID <= 0 Then
                'There is no vocabulary subsequent to the selection: Not as big deal.
                Call clsAudio.PlayErrorSound()
                Exit Sub
            End If
            objValue = mVirtualDgvVoc.ColumnValue(strColName, gVF, gResults, intVocID)

            'Write values to selection // only If 'objValue' can be written the next cell
            For Each objCell In selSelCol
                intCellVocID = mSelection.mintVocID(objCell.RowIndex + 1)
                ' Skipping the source vocabulary leaves the copied cell itself untouched.
                If intCellVocID >= 0 And intCellVocID <> intVocID Then
                    mVirtualDgvVoc.ColumnValue(strColName, gVF, gResults, intCellVocID) = objValue

                    'Inform the underlying dgv of the changes
                    Select Case eintFT
                    ' These field types repaint the whole row. All others repaint only the changed
                    ' cell.
                    Case genuFT.Age, genuFT.LastLearned, genuFT.RefCont, genuFT.SelRef
                        dgvVoc.InvalidateRow(objCell.RowIndex)
                    Case Else
                        dgvVoc.InvalidateCell(objCell)
                    End Select
                End If
            Next objCell
        End Select

    End Sub
#End Region 'Program Menu

#End Region 'Functions and Subs
End Class
