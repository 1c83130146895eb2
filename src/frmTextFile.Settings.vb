' Settings dialog for reading vocabulary from a text file or writing it to one, switched between
' the two modes by gNotify.TextFile_mblnImport. The constructor builds helpers, colours and the
' fixed combo boxes. The Activated handler runs once per form instance and fills the field combo
' for the current mode. It also hides the controls the other mode does not use and may load the
' standard settings file. Settings move between the form and a VT3 file through mTextImportOpt or
' mTextExportOpt, picked by the same flag, so the flag must be set before the form is activated.
' Shared helpers turn typed placeholder tokens into real characters.
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmTextFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the export settings; it is only read or written when the import flag is off.
    ''' </summary>
    Friend mTextExportOpt As New clsTextExportOpt
    Friend mTextImportOpt As New clsTextImportOpt


    'VP  Erstellen 
    Private mVP(3) As clsVP
    ''' <summary>
    ''' Collects every field offered in cboCont; it is cleared and rebuilt on the first activation.
    ''' </summary>
    Private mFields As New clsTextFileFields


    '!!!!!!!!!! MultiSearch
    'Für das TextImport Formular zum Suchen der Feldinhalte. Bei einem MultiSearch können Felder
    'auftauchen, die zwar schon erkannt worden sind, aber neu durchsucht werden sollen. Dieser
    'neue Suchtext wird hier gespeichert.


    'Forms Events   **************************************************************************************

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Wraps txtNum in a numeric-entry helper; the -1000000000 and 1000000000 arguments bound
        ' its range.
        mTxtNum = New clsTxtNum(txtNum, True, True, True, -1000000000, 1000000000, 1, 10, 1, "", "", False, -1, False)

        mTxtPreviewChar = New clsTxtNum(txtPreviewChar, True, True, True, 100, 1000000, 100, 1000, 1000, "", "", False, -1, False)

        ' Set here, after both numeric helpers exist and before the CboFill calls below, so the
        ' change handlers already respond to selections made while filling those combos.
        mblnInitializeDone = True


        Me.MdiParent = gfrmOutputFrame

        ' Only slots 1 to 3 are created; slot 0 of mVP stays Nothing, and InitializeVP loops over
        ' the same 1 to 3.
        mVP(1) = New clsVP
        mVP(2) = New clsVP
        mVP(3) = New clsVP


        Ty(Me, ToolTip1, genuForm.TextFile, clsUserInterface.menuResolveMode.FirstTime)

        lblWarning.Text = Ty("WARNUNG: Die Einstellung 'In bestehende Vokabeln hineinschreiben' überschreibt bestehende Vokabeleinträge. Sie sollten diese Option nur wählen, wenn Sie ihre Funktionsweise genau kennen!§03385§")


        gColors.NewColors(Me, genuForm.TextFile, clsColors.menuResolveMode.FirstTime)

        ' Written after NewColors, so these warning colours are the last values set on the label.
        lblWarning.BackColor = gColors.Item(clsColors.menuType.Warning)
        lblWarning.ForeColor = gColors.Item(clsColors.menuType.WarningText)

        CboFill(cboGapStyle, Tx("~1#~2 ___#~3 ...", New String() {Ty("Text eintragen§03386§"), Ty("Unterstrich§03387§"), Ty("Punkte§03388§")}), 0)

        ' The entry order (round, square, angle, curly) matches cases 0 to 3 in ReadMarkCalcMarks;
        ' the default 2 here selects angle brackets, while cboMedMarkStyle below defaults to 1,
        ' square brackets.
        CboFill(cboGapMarkStyle, Tx("~1 (...)#~2 [...]#~3 <...>#~4 {...}", New String() {Ty("Runde Klammern§03389§"), Ty("Eckige Klammern§03390§"), Ty("Spitze Klammern§03391§"), Ty("Geschweifte Klammern§03392§")}), 2)
        CboFill(cboMedStyle, Ty("Dateinamen#Dateinamen mit Kurzpfad#Dateinamen mit vollem Pfad§03393§"), 1)
        CboFill(cboMedMarkStyle, Tx("~1 (...)#~2 [...]#~3 <...>#~4 {...}", New String() {Ty("Runde Klammern§03394§"), Ty("Eckige Klammern§03395§"), Ty("Spitze Klammern§03396§"), Ty("Geschweifte Klammern§03397§")}), 1)

    End Sub

    Private Sub frmTextFile_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Makes the rest of the handler run only on the first activation, so later re-activations
        ' keep the user's edits.
        If mblnActivated Then
            Exit Sub
        Else
            mblnActivated = True
        End If

        'ComboBoxen 

        If gNotify.TextFile_mblnImport Then
            ' Only import offers automatic detection, at index 0; export starts on index 1,
            ' Unicode.
            CboFill(cboEncoding, Ty("(Automatisch erkennen)#ANSI#Unicode#Unicode Big Endian#UTF-8§03398§"), 0)
        Else
            CboFill(cboEncoding, Ty("ANSI#Unicode (empfohlen)#Unicode Big Endian#UTF-8§03399§"), 1)
        End If

        mFields.Clear()

        InitializeVP()

        ' These four tokens are the ones cboCont_SelectedIndexChanged inserts verbatim and
        ' ChangeText later turns into characters.
        CboFill(cboCont, "<TAB>#<ENTER>#<CR>#<LF>", -2)
        ' The "..." dummy entry exists only when importing.
        If gNotify.TextFile_mblnImport Then mFields.Add(cboCont, genuFT.Dummy, "...")

        ' Separator rows use mstrSEP, which the selection handler ignores.
        cboCont.Items.Add(mstrSEP)

        ' For each of the two languages, import offers a single sentence field with sub-index 2,
        ' while export splits it into the first sentence (2) and further sentences (3).
        For i As Short = 1 To 2
            Dim strIOLText As String = TFieldLangBegin(i)
            mFields.Add(cboCont, genuFT.VocEntry, strIOLText & Ty("Stichwörter§03400§"), "Voc", gVF.mstrCOL_STR_ENT(i), "", i, 1)
            If gNotify.TextFile_mblnImport Then
                mFields.Add(cboCont, genuFT.VocEntry, strIOLText & Ty("Satz§03401§"), "Voc", gVF.mstrCOL_STR_ENT(i), "", i, 2)
            Else
                mFields.Add(cboCont, genuFT.VocEntry, strIOLText & Ty("erster Satz§03402§"), "Voc", gVF.mstrCOL_STR_ENT(i), "", i, 2)
                mFields.Add(cboCont, genuFT.VocEntry, strIOLText & Ty("weitere Sätze§03403§"), "Voc", gVF.mstrCOL_STR_ENT(i), "", i, 3)
            End If
        Next

        cboCont.Items.Add(mstrSEP)
        ' gVF adds its own field entries after the language entries.
        gVF.FieldsToCbo(cboCont, mFields)

        mFields.Add(cboCont, genuFT.DateCreated, Ty("Erstellt am§03404§"), "Voc", "DateCreated")
        mFields.Add(cboCont, genuFT.DateChanged, Ty("Geändert am§03405§"), "Voc", "DateChanged")

        mFields.Add(cboCont, genuFT.Num, Ty("Fortlaufende Nummer§03406§"))

        cboCont.Items.Add(mstrSEP)

        mFields.Add(cboCont, genuFT.Value, Ty("Trainings-Bewertung§03407§"))
        mFields.Add(cboCont, genuFT.Age, Ty("Alter in Tagen§03408§"))
        mFields.Add(cboCont, genuFT.FirstLearned, Ty("Erstes Lerndatum§03409§"))
        mFields.Add(cboCont, genuFT.LastLearned, Ty("Letztes Lerndatum§03410§"))

        ' Clears the selection; the change event this raises exits early because SelectedIndex is
        ' negative.
        SetCbo(cboCont, -1)

        'VP / Anpassungen an Import/Export 

        With gNotify
            If .TextFile_mblnImport Then
                SetFrmTitle(Me, Ty("Vokabeln aus einer Textdatei einlesen§03411§"))
                ToolTip1.SetToolTip(txtFirst, Ty("Text unmittelbar vor dem Hauptteil. Kein Text = Hauptteil beginnt am Dateianfang§03412§"))
                ToolTip1.SetToolTip(txtLast, Ty("Text signalisiert Ende des Hauptteils. Kein Text = Hauptteil endet mit dem Dateiende§03413§"))
                SetOpt(optAppend, True)
                ' Within this branch the import flag is already true, so the warning is shown only
                ' when the overwrite option is selected.
                lblWarning.Visible = (.TextFile_mblnImport And (BlnOfOpt(optOverwrite)))
                lblFirstText.Text = Ty("&Vorlaufender Text:§03414§")
            Else
                SetFrmTitle(Me, Ty("Vokabeln als Textdatei speichern§03415§"))
                ToolTip1.SetToolTip(txtFirst, Ty("Text am Beginn der Datei§03416§"))
                ToolTip1.SetToolTip(txtLast, Ty("Text am Ende der Datei§03417§"))
                lblFirstText.Text = Ty("Tite&l:§03418§")
                lblWarning.Visible = False
            End If
        End With

        With gNotify


            ' The block below shows the load-mode frame, separator option and tip button only for
            ' import, and the numbering, gap style and preview controls only for export.
            lblLoadHead.Visible = .TextFile_mblnImport
            lblSaveHead.Visible = Not .TextFile_mblnImport
            cmdTipp.Visible = .TextFile_mblnImport

            lblNumCapt.Visible = Not .TextFile_mblnImport
            txtNum.Visible = Not .TextFile_mblnImport
            lblGapStyle.Visible = Not .TextFile_mblnImport
            cboGapStyle.Visible = Not .TextFile_mblnImport
            chkGapLen.Visible = Not .TextFile_mblnImport

            f3dLoadMode.Visible = .TextFile_mblnImport
            chkUseSep.Visible = .TextFile_mblnImport

            lblPreview.Visible = Not .TextFile_mblnImport
            txtPreviewChar.Visible = Not .TextFile_mblnImport
            lblPreviewChar.Visible = Not .TextFile_mblnImport

        End With


        ' Runs before any settings are loaded; LoadVT3Settings calls ShowElements again after a
        ' successful load.
        ShowElements()

        'Txt-Einstellungen laden / Standardeinstellungen 

        If gNotify.TextFile_mblnLoadStandardTx Then
            ' The flag is consumed here, so the standard settings are applied only when a caller
            ' asked for them before activation.
            gNotify.TextFile_mblnLoadStandardTx = False

            StandardLoadOrSet()
        End If


        ShowControls()

        SetTab(tabText, tpgCont)

        Me.Refresh()
        MousePointerDefault()

        gHelp.SetTopic(Me)
    End Sub

    Private Sub InitializeVP()

        ' The index runs 1 to 3, matching the instances made in the constructor; slot 0 is never
        ' initialised.
        For i As Integer = 1 To 3
            mVP(i).Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.Unknown)
        Next i

    End Sub


    'Allgemeine Statische Funktionen   *******************************************************************

    Private Shared Function ChangeText(ByVal vstrText As String) As String

        ' Only the upper, capitalised and lower spellings are replaced, so "a<Tab>b<enter>"
        ' becomes a, tab, b, CR+LF, while a mixed form such as "<tAB>" stays as text.
        vstrText = SReplace(vstrText, "<TAB>", vbTab)
        vstrText = SReplace(vstrText, "<Tab>", vbTab)
        vstrText = SReplace(vstrText, "<tab>", vbTab)

        vstrText = SReplace(vstrText, "<ENTER>", vbCrLf)
        vstrText = SReplace(vstrText, "<Enter>", vbCrLf)
        vstrText = SReplace(vstrText, "<enter>", vbCrLf)

        vstrText = SReplace(vstrText, "<CR>", vbCr)
        vstrText = SReplace(vstrText, "<Cr>", vbCr)
        vstrText = SReplace(vstrText, "<cr>", vbCr)

        vstrText = SReplace(vstrText, "<LF>", vbLf)
        vstrText = SReplace(vstrText, "<Lf>", vbLf)
        vstrText = SReplace(vstrText, "<lf>", vbLf)

        ChangeText = vstrText
    End Function

    ''' <summary>
    ''' Copies the current form values into the option object for the active mode, then returns
    ''' whatever its SaveVT3 reports for the given path.
    ''' </summary>
    Friend Function SaveVT3Settings(ByVal vstrPathFile As String) As Integer


        If gNotify.TextFile_mblnImport Then

            mTextImportOpt.GetFromFrm(Me)
            SaveVT3Settings = mTextImportOpt.SaveVT3(vstrPathFile)

        Else 'If not ImportText

            mTextExportOpt.GetFromFrm(Me)
            SaveVT3Settings = mTextExportOpt.SaveVT3(vstrPathFile)

        End If

    End Function

    ''' <summary>
    ''' Tries the stored standard settings file for the current mode first; if none is configured or
    ''' loading does not return 0, it resets the option object to its preferences.
    ''' </summary>
    Private Sub StandardLoadOrSet()

        Dim blnLoadStandardVT3 As Boolean = False
        Dim strPathFile As String

        If gNotify.TextFile_mblnImport Then
            strPathFile = gfrmOutputFrame.SettingsStandardPathFile(clsFileList.menuType.ImportText)
        Else
            strPathFile = gfrmOutputFrame.SettingsStandardPathFile(clsFileList.menuType.ExportText)
        End If

        If Not String.IsNullOrEmpty(strPathFile) Then
            If LoadVT3Settings(strPathFile) = 0 Then
                blnLoadStandardVT3 = True
            End If
        End If
        If Not blnLoadStandardVT3 Then
            'noch kein standard-vt3, dann wenigstens hart prüfen...
            If gNotify.TextFile_mblnImport Then
                With mTextImportOpt
                    .SetPrefs()
                    ' The fallback body reads language 1 keywords, a tab, language 2 keywords and
                    ' a line end, in the same bracket-and-token form cboCont inserts.
                    .mstrCont = "[" & TFieldLangBegin(1) & Ty("Stichwörter§03419§") & "]<TAB>[" & TFieldLangBegin(2) & Ty("Stichwörter§03420§") & "]<ENTER>"
                    .SetToFrm(Me)
                End With

            Else 'If not ImportText
                With mTextExportOpt
                    .SetPrefs()
                    .mstrCont = "[" & TFieldLangBegin(1) & Ty("Stichwörter§03421§") & "]<TAB>[" & TFieldLangBegin(2) & Ty("Stichwörter§03422§") & "]<ENTER>"
                    .SetToFrm(Me)
                End With

            End If

        End If

    End Sub
    ''' <summary>
    ''' Returns 0 after loading the file into the mode's option object, pushing it to the form and
    ''' showing its description in the output frame; returns -1 if the file is absent or any step
    ''' throws, and reports the exception through ErrorMsg first.
    ''' </summary>
    Friend Function LoadVT3Settings(ByVal vstrPathFile As String) As Integer
        Dim strText As String = ""
        Dim strCationText As String = ""
        Dim strCaptionDescription As String = ""

        Try
            If FileExists(vstrPathFile) Then
                If gNotify.TextFile_mblnImport Then
                    mTextImportOpt.LoadVT3(vstrPathFile)
                    mTextImportOpt.SetToFrm(Me)
                    gfrmOutputFrame.txtSettingsDescription.Text = mTextImportOpt.mstrFileDescription
                Else
                    mTextExportOpt.LoadVT3(vstrPathFile)
                    mTextExportOpt.SetToFrm(Me)
                    gfrmOutputFrame.txtSettingsDescription.Text = mTextExportOpt.mstrFileDescription
                End If
                ShowElements()
                Return 0
            Else
                Return -1
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, strText & strCationText, "")
            Return -1
        End Try


    End Function
    ''' <summary>
    ''' Returns two empty marks when the box is unchecked. Indices 0 to 3 pick a fixed bracket pair;
    ''' any other index parses the typed text instead, and vshoICont 1 chooses the gap wording for
    ''' the error message, any other value the media wording.
    ''' </summary>
    Private Shared Sub ReadMarkCalcMarks(ByVal vblnIChk As Boolean, ByVal vintILI As Integer, ByVal vstrIText As String, ByVal vshoICont As Short, ByRef rstrMark1 As String, ByRef rstrMark2 As String)

        rstrMark1 = ""
        rstrMark2 = ""

        If Not vblnIChk Then Exit Sub

        Select Case vintILI
            Case 0
                rstrMark1 = "(" : rstrMark2 = ")"
                Exit Sub
            Case 1
                rstrMark1 = "[" : rstrMark2 = "]"
                Exit Sub
            Case 2
                rstrMark1 = "<" : rstrMark2 = ">"
                Exit Sub
            Case 3
                rstrMark1 = "{" : rstrMark2 = "}"
                Exit Sub
        End Select

        ' "..." must start after the first character, and at most one character may follow it:
        ' "<<...>" has intPos 3 and 3+3 >= 6, giving "<<" and ">"; "<<...>>" fails that test and,
        ' not being two characters long, triggers the message.
        Dim intPos As Integer = InStr(vstrIText, "...")
        If intPos > 1 And intPos + Len("...") >= Len(vstrIText) Then
            rstrMark1 = VB.Left(vstrIText, intPos - 1)
            rstrMark2 = Mid(vstrIText, intPos + Len("..."))
        ElseIf Len(vstrIText) = 2 Then
            rstrMark1 = VB.Left(vstrIText, 1)
            rstrMark2 = VB.Right(vstrIText, 1)
        Else
            Dim strHint As String = ""
            If vshoICont = 1 Then
                strHint = (Tx(Ty("Markierung der Lücken ~1 unklar!§03423§"), New String() {vstrIText})) & " "
            Else
                strHint = (Tx(Ty("Markierung der Media-Verweise ~1 unklar!§03424§"), New String() {vstrIText})) & " "
            End If
            strHint &= Ty("Bitte verwenden Sie eine der vorgegebenen Einstellungen oder das Format X...Y zur Eingabe der Markierungen X und Y.§03425§")
            MsgBox(strHint)
        End If
    End Sub

    '!!!!!!!!!! MultiSearch
    Private Sub TextImportIncrNSearch()

        ' Grows mSearch with five spare slots: when mintNSearch reaches 4 while mintMSearch is 3,
        ' the bound becomes 9 and the array is resized with its contents kept.
        mintNSearch += 1
        If mintNSearch > mintMSearch Then
            mintMSearch = mintNSearch + 5
            ReDim Preserve mSearch(mintMSearch)

        End If

    End Sub

    Private Sub cboCont_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCont.SelectedIndexChanged
        ' The constructor's flag guard blocks events raised by designer initialisation before the
        ' helpers exist.
        If Not mblnInitializeDone Then Exit Sub

        Try

            If cboCont.SelectedIndex < 0 Then Exit Sub

            ' Tokens are inserted as they are, separator rows insert nothing, and field names are
            ' wrapped in brackets at the caret of txtCont.
            Select Case cboCont.Text
                Case "<TAB>", "<ENTER>", "<CR>", "<LF>"
                    txtCont.SelectedText = (cboCont.Text)
                Case mstrSEP
                Case Else
                    txtCont.SelectedText = "[" & cboCont.Text & "]"
            End Select

            ' Resetting to no selection lets the same entry be picked again; the event it raises
            ' exits at the negative-index check.
            SetCbo(cboCont, -1)
            SecureSetFocus(txtCont)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboGapStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGapStyle.SelectedIndexChanged
        If Not mblnInitializeDone Then Exit Sub

        ' The gap length option applies only to the underscore and dot styles, not to style 0.
        chkGapLen.Visible = cboGapStyle.SelectedIndex > 0
    End Sub

    Private Sub chkGapMark_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkGapMark.CheckStateChanged
        If Not mblnInitializeDone Then Exit Sub

        ShowElements()
    End Sub

    Private Sub chkMedMark_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMedMark.CheckStateChanged
        If Not mblnInitializeDone Then Exit Sub

        ShowElements()
    End Sub


    Private Sub chkShowAdd_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowAdd.CheckStateChanged
        If Not mblnInitializeDone Then Exit Sub

        Dim index As Short = chkShowAdd.GetIndex(CType(sender, CheckBox))
        ShowElements()
    End Sub

    Private Sub chkShowMed_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowMed.CheckStateChanged
        If Not mblnInitializeDone Then Exit Sub

        ShowElements()
    End Sub


    Private Sub cmdStandard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStandard.Click

        Dim strText As String
        strText = Ty("Möchten Sie die Einstellungen auf Standardwerte zurücksetzen?§03426§") & vbCrLf & vbCrLf

        ' Only an explicit Yes resets; the default button is the third one, Cancel.
        If (MsgBox(strText, MsgBoxStyle.DefaultButton3 Or MsgBoxStyle.YesNoCancel, Ty("Standardeinstellungen§03427§")) <> MsgBoxResult.Yes) Then Exit Sub
        StandardLoadOrSet()

    End Sub

    Private Sub cmdTipp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTipp.Click
        Dim strText As String
        Dim strEnt As String = "     "


        ' strEnt indents each example line by five spaces within the message box.
        strText = Tx(Ty("Verwenden Sie im Hauptteil geschweifte Klammern {...}, um Elemente einzulesen, die entweder ~1 mehrfach hintereinander auftreten oder ~2 nicht zwingend auftreten.§03428§"), New String() {vbCrLf & vbCrLf & strEnt & "-", vbCrLf & strEnt & "-"})

        strText = strText & vbCrLf & vbCrLf & Tx(Ty("Beispiel: mit dem Hauptteil ~1 erwartet das Programm im Anschluss an die englischen Stichwörter immer genau EINEN englischen Satz.§03429§"), New String() {vbCrLf & vbCrLf & strEnt & Ty("[Englisch: Stichwörter]<TAB>[Englisch: Satz]<ENTER>§03430§") & vbCrLf & vbCrLf})

        strText = strText & " " & Tx(Ty("Wenn Sie stattdessen als Hauptteil ~1 eingeben, liest das Programm im Anschluss an die Stichwörter auch MEHRERE Sätze (oder KEINEN Satz), je nachdem, wie häufig es auf <TAB> stößt, bevor es zu <ENTER> gelangt.§03431§"), New String() {vbCrLf & vbCrLf & strEnt & Ty("[Englisch: Stichwörter]{<TAB>[Englisch: Satz]}<ENTER>§03432§") & vbCrLf & vbCrLf})

        MsgBox(strText, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Ty("Tipp zur Eingabe des Hauptteils§03433§"))
    End Sub


    Private Sub frmTextFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' When UserIsClosing reports true, the close is cancelled and CloseForm takes over
        ' instead.
        If UserIsClosing(Me, e) Then
            CloseForm()
            e.Cancel = True
        End If
    End Sub

    Private Sub frmTextFile_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        ' The hint flag is set before ShowHint is called; cancelling the event suppresses the
        ' standard Windows Forms context-help cursor.
        gNotify.All_mblnFromHint = True
        gHelp.ShowHint(False)

        e.Cancel = True
    End Sub

    Friend Sub frmTextFile_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Key presses are forwarded to the output frame's shared key handling.
        gfrmOutputFrame.GenKeyPress(e, False)

    End Sub

    Friend Sub frmTextFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    Friend Sub frmTextFile_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

    End Sub

    Private Sub frmTextFile_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout

        ' Layout passes that do not affect the form itself are skipped.
        If Not LayoutAffectsControl(e, Me) Then Exit Sub

        ' Any return to normal size is turned back into maximized, so the child window always
        ' fills the MDI frame.
        If Me.WindowState = FormWindowState.Normal Then Me.WindowState = FormWindowState.Maximized


    End Sub

    Private Sub frmTextFile_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub
    '  ********************************************************************************************************
    Private Shared Function TextWithNum(ByVal vstrText As String, ByVal vintINum As Integer) As String

        'VT3 MED NUM

        vstrText = SReplace(vstrText, "{NUM}", CultStr(vintINum))

        ' Returns the text with each literal "{NUM}" replaced by the CultStr form of the number,
        ' so "Unit {NUM}" with 3 would give "Unit " followed by that string; text without the
        ' token is returned unchanged.
        TextWithNum = vstrText
    End Function

End Class
