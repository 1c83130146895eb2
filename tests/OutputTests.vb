Imports System.Reflection

''' <summary>
''' Area H: text import and export, export to a vocabulary file, print cards; each through its form
''' as the output frame shows it (frmOutputFrame.ShowTask, then the frame's buttons).
''' </summary>
Public Class OutputTests

    ''' <summary>
    ''' This field is Shared, so the temporary root, the login and both frames are made once for the
    ''' class. Later instances find mstrRoot set and skip that block.
    ''' </summary>
    Private Shared mstrRoot As String
    ''' <summary>
    ''' The import test expects the new IDs mintN_VOC + 2 and + 3, and the print-card test counts
    ''' exactly these 16 entries.
    ''' </summary>
    Private Const mintN_VOC As Integer = 16

    ''' <summary>
    ''' Runs for every test. It resets the edition to unlicensed and loads a fresh vocabulary file,
    ''' so each test starts from the same 16 entries.
    ''' </summary>
    Public Sub New()
        If mstrRoot Is Nothing Then
            mstrRoot = IO.Path.Combine(IO.Path.GetTempPath(), "vt_output_" & Guid.NewGuid().ToString("N"))
            ' This is set before CreateGlobals and Login so that the user's folders lie inside the
            ' temporary root.
            clsUser.mstrPathRoot = IO.Path.Combine(mstrRoot, "root")
            CreateGlobals()
            gUser.Login("Test", "t")
            gfrmFrame = New frmFrame
            gfrmOutputFrame = New frmOutputFrame
        End If
        gAccess.SetEditionForTest(clsAccess.menuEdition.Unlicensed)
        MakeVF()
    End Sub

    ''' <summary>
    ''' A new vocabulary file of mintN_VOC entries (1 Haus/house, 2 Baum/tree, 3 Bär/bear, then
    ''' WortN/wordN), opened as the program's file.
    ''' </summary>
    Private Shared Sub MakeVF()
        ' A new GUID in the name gives every test its own file, so imports and exports of earlier
        ' tests do not show up.
        Dim strPathFile As String = IO.Path.Combine(mstrRoot, "Test" & Guid.NewGuid().ToString("N") & clsAct.mstrSUFFIX_VF)
        ' Index 0 is left empty, so IDs 1 to 3 index the arrays directly. ID 4 and up become
        ' "Wort4"/"word4" and so on.
        Dim astrWord() As String = {"", "Haus", "Baum", "Bär"}
        Dim astrTrans() As String = {"", "house", "tree", "bear"}
        Dim vf As New clsVF
        vf.Clear()
        vf.mstrLang(1) = "Deutsch"
        vf.mstrLang(2) = "Englisch"
        For intID As Integer = 1 To mintN_VOC
            Dim drow As DataRow = vf.mdtabVoc.NewRow
            drow(strCOL_INT_VOC_ID) = intID
            drow("L1") = EntryText(If(intID <= 3, astrWord(intID), "Wort" & intID))
            drow("L2") = EntryText(If(intID <= 3, astrTrans(intID), "word" & intID))
            vf.mdtabVoc.Rows.Add(drow)
        Next
        ' The file is saved and then loaded through gAct, so it becomes the program's current file
        ' that the tasks read and change.
        Assert.True(vf.Save(strPathFile))
        Assert.Equal(genuVFOpenError.None, gAct.LoadVT3VF(strPathFile))
    End Sub

    Private Shared Function EntryText(ByVal vstrWord As String) As String
        ' ExportDB_NewFileHoldsChosenEntries compares exported L1 cells with this exact text, line
        ' breaks and indentation included.
        Return vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]" & vstrWord & "[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
    End Function

    ''' <summary>
    ''' IDs are added in the order given. The export test relies on Selection(2, 3) giving the rows
    ''' Baum, then Bär.
    ''' </summary>
    Private Shared Function Selection(ByVal ParamArray vaintID() As Integer) As clsSelection
        Dim sel As New clsSelection
        For Each intID As Integer In vaintID
            sel.Add(intID)
        Next
        Return sel
    End Function

    ''' <summary>
    ''' Shows the output frame for the task as the main window does; vAction runs once the frame is
    ''' up (inside its modal loop), then the frame is closed with its back button.
    ''' </summary>
    Private Shared Sub RunTask(ByVal veintTask As clsTaskFrame.menuType, ByVal vSelection As clsSelection, ByVal vAction As Action)
        ' vAction runs inside ShowTask's modal loop, where a thrown exception would end up in the
        ' form's handler. It is caught here and rethrown after ShowTask returns.
        Dim excCaught As Exception = Nothing
        Using tim As New Windows.Forms.Timer
            ' The timer ticks every 50 ms until the frame is visible, then runs the action once.
            tim.Interval = 50
            AddHandler tim.Tick, Sub()
                                     If Not gfrmOutputFrame.Visible Then Exit Sub
                                     ' The timer stops first, so a long action or a nested modal
                                     ' dialog cannot start the action a second time.
                                     tim.Stop()
                                     Try
                                         ' Lets the frame finish pending messages, such as showing
                                         ' its child form, before the action looks for controls.
                                         Application.DoEvents()
                                         vAction()
                                     Catch exc As Exception
                                         excCaught = exc
                                     End Try
                                     ' Back is clicked even after a failure, so ShowTask returns
                                     ' and the test does not hang.
                                     gfrmOutputFrame.cmdBack.PerformClick()
                                 End Sub
            tim.Start()
            ' ShowTask returns only after the back click, so the action and its asserts have run
            ' by this point.
            gfrmOutputFrame.ShowTask(veintTask, vSelection)
        End Using
        ' The caught exception is kept as the inner exception, so its stack trace is not lost.
        If excCaught IsNot Nothing Then Throw New Exception(excCaught.Message, excCaught)
    End Sub

    Private Shared Function Child(Of T As Form)() As T
        ' First throws if the frame has no MDI child of type T, which fails the action.
        Return gfrmOutputFrame.MdiChildren.OfType(Of T)().First()
    End Function

    ''' <summary>
    ''' Answers the modal windows a user would answer while it lives: a file dialog gets
    ''' mstrFile, a message box is noted (title and text) and closed.
    ''' </summary>
    Private Class DialogAnswerer
        Implements IDisposable

        ''' <summary>
        ''' WithEvents lets mtim_Tick attach through its Handles clause.
        ''' </summary>
        Private WithEvents mtim As New Windows.Forms.Timer
        Friend mstrFile As String
        Friend mlstMsg As New List(Of String)
        ''' <summary>
        ''' The number of file dialogs answered. Tests expect 1 when a file is chosen and 0 when the
        ''' template fails before any dialog opens.
        ''' </summary>
        Friend mintNFileDialog As Integer

        Friend Sub New(ByVal vstrFile As String)
            mstrFile = vstrFile
            ' Timer ticks keep running inside a modal dialog's message loop. That lets the dialogs
            ' be answered while PerformClick blocks.
            mtim.Interval = 100
            mtim.Start()
        End Sub

        Private Sub mtim_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mtim.Tick
            ' The forms are copied to an array first, because closing a form changes
            ' Application.OpenForms during the loop.
            For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                Select Case frm.GetType().Name
                    Case "MessageBoxForm"
                        ' The box exposes no public text, so its message is read through a private
                        ' field by reflection.
                        Dim fld As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        mlstMsg.Add(frm.Text & ": " & CStr(fld.GetValue(frm)))
                        frm.Close()
                    Case "DialogForm"
                        mintNFileDialog += 1
                        ' The file-name box is the editable DropDown combo whose type name lacks
                        ' "Dir". This skips the directory combo.
                        Dim cbo As ComboBox = AllControls(frm).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso Not c.GetType().Name.Contains("Dir"))
                        cbo.Text = mstrFile
                        AllControls(frm).OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                End Select
            Next
        End Sub

        ''' <summary>
        ''' Collects every nested control depth-first, because the buttons and combos sit inside
        ''' panels.
        ''' </summary>
        Private Shared Function AllControls(ByVal vctl As Control) As List(Of Control)
            Dim lst As New List(Of Control)
            For Each ctl As Control In vctl.Controls
                lst.Add(ctl)
                lst.AddRange(AllControls(ctl))
            Next
            Return lst
        End Function

        ''' <summary>
        ''' Stops the timer, so no dialog is answered after the Using block ends.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            mtim.Stop()
            mtim.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub TextImport_ReadsEntriesOfTwoFields()
        Dim strFile As String = IO.Path.Combine(mstrRoot, "import.txt")
        ' "Bär" already exists as entry 3, yet both lines are imported. So the rows grow by 2: Bär
        ' becomes 17 and Katze 18 (mintN_VOC + 2).
        IO.File.WriteAllText(strFile, "Bär" & vbTab & "bear" & vbCrLf & "Katze" & vbTab & "cat" & vbCrLf, Text.Encoding.UTF8)
        Dim intN0 As Integer = gVF.mdtabVoc.Rows.Count

        RunTask(clsTaskFrame.menuType.TextImport, Selection(1), _
                Sub()
                    Dim frm As frmTextFile = Child(Of frmTextFile)()
                    frm.txtCont.Text = "[Deutsch: Stichwörter]<TAB>[Englisch: Stichwörter]<ENTER>"
                    Using ans As New DialogAnswerer(strFile)
                        gfrmOutputFrame.cmdStart.PerformClick()
                        Assert.Equal(1, ans.mintNFileDialog)
                    End Using
                    ' The frame records the import's outcome in gNotify, which is checked here.
                    Assert.Equal(frmTextFile.menuImportResult.MenuStep_3_4, gNotify.Frame_meintTextFileImportResult)
                End Sub)

        Assert.Equal(intN0 + 2, gVF.mdtabVoc.Rows.Count)
        Dim drow As DataRow = gVF.mdtabVoc.Rows.Find(mintN_VOC + 2)
        Assert.Contains("Katze", CStr(drow("L1")))
        Assert.Contains("cat", CStr(drow("L2")))
        ' The file was saved with the new entries.
        Dim vf As New clsVF
        ' Loading the file anew from gAct.PathFile shows that the import was written to disk.
        Assert.Equal(genuVFOpenError.None, vf.Load(gAct.PathFile))
        Assert.Equal(intN0 + 2, vf.mdtabVoc.Rows.Count)

        ' A repeated group whose first prefixed element lies in an inner group: after "/" a
        ' further "/" still starts another translation, not only an inner "-".
        IO.File.WriteAllText(strFile, "Maus/mouse/rat" & vbCrLf, Text.Encoding.UTF8)
        ' A second import into the same file: Maus gets ID 19, that is mintN_VOC + 3.
        RunTask(clsTaskFrame.menuType.TextImport, Selection(1), _
                Sub()
                    Child(Of frmTextFile)().txtCont.Text = "[Deutsch: Stichwörter]{{-[Deutsch: Stichwörter]}/[Englisch: Stichwörter]}<ENTER>"
                    Using ans As New DialogAnswerer(strFile)
                        gfrmOutputFrame.cmdStart.PerformClick()
                    End Using
                End Sub)
        drow = gVF.mdtabVoc.Rows.Find(mintN_VOC + 3)
        ' "rat" stands enclosed by tags and "mouse/rat" does not appear, so the second "/" split
        ' off a further translation.
        Assert.Contains("]rat[", CStr(drow("L2")))
        Assert.DoesNotContain("mouse/rat", CStr(drow("L2")))
    End Sub

    <Fact>
    Public Sub TextImport_ReportsTemplateItCannotParse()
        Dim intN0 As Integer = gVF.mdtabVoc.Rows.Count
        ' The first template has two fields with no separator between them. The second names an
        ' element the parser does not know.
        Dim astrTemplate() As String = {"[Deutsch: Stichwörter][Englisch: Stichwörter]<ENTER>", "[Deutsch: Wort]<TAB>[Englisch: Stichwörter]<ENTER>"}
        Dim astrExpected() As String = {"nicht eindeutig abgegrenzt", "Unbekanntes Element [Deutsch: Wort]"}

        For i As Integer = 0 To 1
            ' Each lambda captures a copy of the loop variable.
            Dim intI As Integer = i
            RunTask(clsTaskFrame.menuType.TextImport, Selection(1), _
                    Sub()
                        Dim frm As frmTextFile = Child(Of frmTextFile)()
                        frm.txtCont.Text = astrTemplate(intI)
                        ' No file name is needed: the template error is reported before any file
                        ' dialog opens, which is why the count stays 0.
                        Using ans As New DialogAnswerer("")
                            gfrmOutputFrame.cmdStart.PerformClick()
                            Assert.Equal(0, ans.mintNFileDialog)
                            ' Each noted message is "title: text", so StartsWith tests the box
                            ' title and Contains tests its text.
                            Assert.Contains(ans.mlstMsg, Function(s) s.StartsWith("Aufbaufehler im Hauptteil") And s.Contains(astrExpected(intI)))
                        End Using
                        ' The faulty element is selected in the template.
                        If intI = 0 Then Assert.Equal(astrTemplate(0).IndexOf("[Englisch"), frm.txtCont.SelectionStart)
                    End Sub)
        Next
        ' Neither failed import added rows.
        Assert.Equal(intN0, gVF.mdtabVoc.Rows.Count)
    End Sub

    <Fact>
    Public Sub TextFile_EveryTaskStartsWithTheStandardTemplate()
        ' Each showing of the task must bring back the standard template, including the second
        ' one.
        For i As Integer = 1 To 2
            RunTask(clsTaskFrame.menuType.TextExport, Selection(1), _
                    Sub() Assert.Equal("[Deutsch: Stichwörter]<TAB>[Englisch: Stichwörter]<ENTER>", Child(Of frmTextFile)().txtCont.Text))
        Next
    End Sub

    <Fact>
    Public Sub TextExport_Utf8WritesChosenEntriesInTemplateOrder_PreviewShowsTheSame()
        Dim strFile As String = IO.Path.Combine(mstrRoot, "export.txt")
        ' Selection(3, 1) writes Bär before Haus. The template puts English first, and "{NUM}" in
        ' the last part becomes the count, 2.
        Dim strExpected As String = "Liste" & vbCrLf & "1. bear=Bär" & vbCrLf & "2. house=Haus" & vbCrLf & "Ende 2"
        Dim strPreview As String = Nothing

        RunTask(clsTaskFrame.menuType.TextExport, Selection(3, 1), _
                Sub()
                    Dim frm As frmTextFile = Child(Of frmTextFile)()
                    frm.txtFirst.Text = "Liste<ENTER>"
                    frm.txtCont.Text = "[Fortlaufende Nummer]. [Englisch: Stichwörter]=[Deutsch: Stichwörter]<ENTER>"
                    frm.txtLast.Text = "Ende {NUM}"
                    ' The file is asserted below to start with a UTF-8 byte order mark, so this
                    ' encoding index must select UTF-8 with BOM.
                    SetCbo(frm.cboEncoding, 3)
                    Using ans As New DialogAnswerer(strFile)
                        gfrmOutputFrame.cmdStart.PerformClick()
                        Assert.Equal(1, ans.mintNFileDialog)
                    End Using
                    ' The preview is taken after the export and must match the file's text. It is
                    ' hidden afterwards so the back click can close the frame.
                    gfrmOutputFrame.cmdPreview.PerformClick()
                    Dim frmShow As frmMedShow = Application.OpenForms.OfType(Of frmMedShow)().First()
                    strPreview = frmShow.txtPreview.Text
                    frmShow.Hide()
                End Sub)

        Dim abyt() As Byte = IO.File.ReadAllBytes(strFile)
        Assert.Equal(New Byte() {&HEF, &HBB, &HBF}, abyt.Take(3).ToArray())
        ' Reading with UTF8 skips the BOM, so the text can be compared directly with the preview.
        Assert.Equal(strExpected, IO.File.ReadAllText(strFile, Text.Encoding.UTF8))
        Assert.Equal(strExpected, strPreview)
    End Sub

    <Fact>
    Public Sub ExportDB_NewFileHoldsChosenEntries_BehindTheGate_NoDoubles()
        ' The new file is named through txtNewFile and lands in the user's folder, so no file
        ' dialog is answered.
        Dim strPathFile As String = IO.Path.Combine(gUser.PathUser, "Export1" & clsAct.mstrSUFFIX_VF)
        Dim vf As New clsVF

        Try
            ' The same export runs twice: unlicensed first, which must make no file, then Full,
            ' which makes it.
            For Each eintEdition As clsAccess.menuEdition In {clsAccess.menuEdition.Unlicensed, clsAccess.menuEdition.Full}
                gAccess.SetEditionForTest(eintEdition)
                RunTask(clsTaskFrame.menuType.ExportDB, Selection(2, 3), _
                        Sub()
                            Dim frm As frmExportDB = Child(Of frmExportDB)()
                            SetChk(frm.chkVFile, False)
                            SetChk(frm.chkNewFile, True)
                            SetOpt(frm.optPrivate, True)
                            frm.txtNewFile.Text = "Export1"
                            ' The answerer is given no file name. It only closes the message boxes
                            ' the export may show.
                            Using ans As New DialogAnswerer("")
                                gfrmOutputFrame.cmdStart.PerformClick()
                            End Using
                        End Sub)
                ' The unlicensed edition makes no file.
                Assert.Equal(eintEdition = clsAccess.menuEdition.Full, IO.File.Exists(strPathFile))
            Next
            Assert.Equal(genuVFOpenError.None, vf.Load(strPathFile))
            ' Only the two chosen entries, in selection order, with the language names copied.
            Assert.Equal(2, vf.mdtabVoc.Rows.Count)
            Assert.Equal(EntryText("Baum"), CStr(vf.mdtabVoc.Rows(0)("L1")))
            Assert.Equal(EntryText("Bär"), CStr(vf.mdtabVoc.Rows(1)("L1")))
            Assert.Equal("Englisch", vf.mstrLang(2))

            ' Into the existing file again: entries it holds already are skipped.
            RunTask(clsTaskFrame.menuType.ExportDB, Selection(1, 3), _
                    Sub()
                        Dim frm As frmExportDB = Child(Of frmExportDB)()
                        SetChk(frm.chkNewFile, False)
                        SetChk(frm.chkVFile, True)
                        SetChk(frm.chkNoDoubleVoc, True)
                        ' Picks the file created above from the list by its name.
                        frm.lstVFile.SetItemChecked(frm.lstVFile.Items.IndexOf("Export1" & clsAct.mstrSUFFIX_VF), True)
                        gfrmOutputFrame.cmdStart.PerformClick()
                    End Sub)
            Assert.Equal(genuVFOpenError.None, vf.Load(strPathFile))
            ' Selection(1, 3): Bär (3) is already in the file and is skipped, and Haus is added,
            ' which gives 3 rows.
            Assert.Equal(3, vf.mdtabVoc.Rows.Count)
        Finally
            ' The edition is reset whatever happened, and info windows left by the export are
            ' closed, so later tests start clean.
            gAccess.SetEditionForTest(clsAccess.menuEdition.Unlicensed)
            For Each frm As Form In Application.OpenForms.OfType(Of frmExportDBInfo)().ToArray()
                frm.Close()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub PrintCard_LayoutGivesPageCount_PreviewShowsBothSides()
        Dim sel As New clsSelection
        For intID As Integer = 1 To mintN_VOC
            sel.Add(intID)
        Next

        RunTask(clsTaskFrame.menuType.PrintCard, sel, _
                Sub()
                    Dim frm As frmPrintCard = Child(Of frmPrintCard)()
                    ' 2 columns times 4 rows gives 8 cards per page, and 16 entries fill 2 pages.
                    frm.nudXDiv.Value = 2
                    frm.nudYDiv.Value = 4
                    SetChk(frm.chkOnlyPrintable, True)
                    Assert.Equal(8, frm.mOpt.mintVocsPerPage)
                    Assert.Equal("16 Vokabeln auf 2 Seiten", frm.lblCalcPages.Text)

                    ' Blank bottom row (only on the whole sheet): 2 x 3 cards per sheet.
                    SetChk(frm.chkOnlyPrintable, False)
                    SetChk(frm.chkLeaveBlank, True)
                    ' Leaving the bottom row blank gives 2 times 3 = 6 cards per page, and 16 / 6
                    ' rounds up to 3 pages.
                    Assert.Equal(6, frm.mOpt.mintVocsPerPage)
                    Assert.Equal("16 Vokabeln auf 3 Seiten", frm.lblCalcPages.Text)

                    gfrmOutputFrame.cmdPreview.PerformClick()
                    Dim frmPrev As frmPreview = Application.OpenForms.OfType(Of frmPreview)().First()
                    ' Both sides of every sheet are shown: 3 sheets times 2 sides = 6 preview
                    ' pages.
                    Assert.Equal(6, frmPrev.PageCount)
                    Assert.NotNull(frmPrev.picPage.Image)
                    frmPrev.Close()
                End Sub)
    End Sub

End Class
