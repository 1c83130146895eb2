Imports System.Reflection

''' <summary>
''' Area D: the main window's steps, the selection through frmFilter (criteria and chapter tree),
''' and the selection's rules (limits, conditions). The file is made by the test: 12 entries, value
''' 8 * ID, lessons ID mod 3, chapters "Kapitel A" (IDs 1-5) and "Kapitel B" (IDs 6-12).
''' </summary>
<Collection("Program")>
Public Class FrameSelectionTests
    Implements IDisposable

    ''' <summary>
    ''' Shared, so every test of this class after the first reuses the same temporary folder, while
    ''' the Guid keeps it apart from any other run's folder.
    ''' </summary>
    Private Shared mstrRoot As String
    Private Const mintN_VOC As Integer = 12

    ''' <summary>
    ''' Each test starts with fresh globals, a logged-in user and a shown main window; DoEvents lets
    ''' the window handle its pending messages before the test acts on it.
    ''' </summary>
    Public Sub New()
        If mstrRoot Is Nothing Then
            mstrRoot = IO.Path.Combine(IO.Path.GetTempPath(), "vt_frame_" & Guid.NewGuid().ToString("N"))
        End If
        clsUser.mstrPathRoot = IO.Path.Combine(mstrRoot, "root")
        CreateGlobals()
        gUser.Login("Test", "t")
        gfrmFrame = New frmFrame
        gfrmFrame.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Disposes the frame built in the constructor, so the next test's constructor can put a new
    ''' frmFrame into gfrmFrame.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        gfrmFrame.Dispose()
    End Sub

    ''' <summary>
    ''' A new vocabulary file with a chapter table, returned as its path (not opened).
    ''' </summary>
    Friend Shared Function MakeVF(ByVal vstrRoot As String, ByVal vintNVoc As Integer) As String
        ' The Guid in the name gives each call its own file, so several files can lie in the
        ' shared root.
        Dim strPathFile As String = IO.Path.Combine(vstrRoot, "Test" & Guid.NewGuid().ToString("N") & clsAct.mstrSUFFIX_VF)
        Dim vf As New clsVF
        Dim tabChap As New DataTable("Kapitel")
        vf.Clear()
        vf.mstrLang(1) = "Deutsch"
        vf.mstrLang(2) = "Englisch"
        ' The chapter table's key column and the entries' reference column are both named by
        ' clsVF's helpers, which is how each entry row is tied to a chapter row.
        tabChap.Columns.Add(clsVF.IDColumn("Kapitel"), GetType(Integer))
        tabChap.Columns.Add("Kapitel", GetType(String))
        tabChap.Rows.Add(1, "Kapitel A")
        tabChap.Rows.Add(2, "Kapitel B")
        vf.mdset.Tables.Add(tabChap)
        vf.mdtabVoc.Columns.Add(clsVF.IDRefColumn("Kapitel"), GetType(Integer))
        For intID As Integer = 1 To vintNVoc
            Dim drow As DataRow = vf.mdtabVoc.NewRow
            drow(strCOL_INT_VOC_ID) = intID
            drow("L1") = EntryText("Wort" & intID)
            drow("L2") = EntryText("word" & intID)
            ' IDs 1 to 5 point to chapter 1 ("Kapitel A") and IDs 6 upward to chapter 2 ("Kapitel
            ' B"), so the 12 entries split 5 and 7.
            drow(clsVF.IDRefColumn("Kapitel")) = If(intID <= 5, 1, 2)
            vf.mdtabVoc.Rows.Add(drow)
        Next
        ' The folder must exist before saving; the Assert stops the test at once if Save reports
        ' failure.
        IO.Directory.CreateDirectory(vstrRoot)
        Assert.True(vf.Save(strPathFile))
        Return strPathFile
    End Function

    ''' <summary>
    ''' Wraps one word in the entry, word and line tags that the entry columns hold, with a line
    ''' break and indent before each tag.
    ''' </summary>
    Private Shared Function EntryText(ByVal vstrWord As String) As String
        Return vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]" & vstrWord & "[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
    End Function

    ''' <summary>
    ''' Opens the test file through the main window and gives it its learning results.
    ''' </summary>
    Private Shared Function OpenTestFile() As frmFilter
        ' The values are written after OpenVF, so they belong to the file just opened: ID 4 gets
        ' value 32 and 1 lesson, ID 12 gets value 96 and 0 lessons.
        Assert.True(gfrmFrame.OpenVF(MakeVF(mstrRoot, mintN_VOC)))
        For intID As Integer = 1 To mintN_VOC
            gResults.bytValue(intID) = CByte(8 * intID)
            gResults.shoUnits(intID) = CShort(intID Mod 3)
        Next
        Application.DoEvents()
        Return gfrmFrame.FilterFrame()
    End Function

    Private Shared Sub InvokePrivate(ByVal vobj As Object, ByVal vstrMethod As String, ByVal ParamArray vaobjArg() As Object)
        ' Finds the method by name alone, so an overloaded name would throw
        ' AmbiguousMatchException; the arguments are passed as a control's event handler receives
        ' them.
        vobj.GetType().GetMethod(vstrMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vobj, vaobjArg)
    End Sub

    Private Shared Function IDs(ByVal vSel As clsSelection) As Integer()
        Dim lst As New List(Of Integer)
        ' A selection counts from 1, so the IDs come back in the selection's own order.
        For intI As Integer = 1 To vSel.Count
            lst.Add(vSel.mintVocID(intI))
        Next
        Return lst.ToArray()
    End Function

    <Fact>
    Public Sub StepMenu_GoesFromFileToSelectionToTask()
        ' The start may have opened a sample file: the file menu closes it.
        gfrmFrame.CloseVF()
        ' With no file open, the file panel is shown and the task list is hidden.
        Assert.True(gfrmFrame.pnlFile.Visible)
        Assert.False(gfrmFrame.flpTasks.Visible)

        Dim frm As frmFilter = OpenTestFile()
        Assert.False(gfrmFrame.pnlFile.Visible)
        Assert.True(gfrmFrame.flpTasks.Visible)
        Assert.True(frm.Visible)
        ' The status bar shows the entry count, formatted by CultStr as the window formats it.
        Assert.Contains(CultStr(mintN_VOC), gfrmFrame.lblStatus.Text)

        ' Chapter A, then the export task: the output frame gets the five entries.
        frm.picChapDir.Refresh()
        ' The tree is refreshed first so that the click falls on the drawn layout; a left click at
        ' x 60, y 4 lands on the top row of the tree, which picks chapter A.
        InvokePrivate(frm.picChapDir, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 60, 4, 0))
        Dim aintSel() As Integer = Nothing
        ' Nothing after StartTask pumps messages, so the ticks can only run while StartTask is
        ' still in progress; each tick waits for the output frame to be visible, reads its
        ' selection and leaves through its back button.
        Using tim As New Windows.Forms.Timer
            tim.Interval = 50
            AddHandler tim.Tick, Sub()
                                     If gfrmOutputFrame Is Nothing OrElse Not gfrmOutputFrame.Visible Then Exit Sub
                                     tim.Stop()
                                     aintSel = IDs(gfrmOutputFrame.Selection)
                                     gfrmOutputFrame.cmdBack.PerformClick()
                                 End Sub
            tim.Start()
            gfrmFrame.StartTask(clsTaskFrame.menuType.ExportDB)
        End Using
        ' Chapter A holds IDs 1 to 5.
        Assert.Equal(New Integer() {1, 2, 3, 4, 5}, aintSel)

        ' Back closes the file: the file step again.
        InvokePrivate(gfrmFrame, "cmdGenBack_Click", gfrmFrame.cmdGenBack, EventArgs.Empty)
        ' Lets the window carry out what the back click started before the panels are checked.
        Application.DoEvents()
        Assert.True(gfrmFrame.pnlFile.Visible)
        Assert.False(gfrmFrame.flpTasks.Visible)
    End Sub

    <Fact>
    Public Sub Criteria_TwoConditionsAndLimit_SelectTheRightEntries()
        Dim frm As frmFilter = OpenTestFile()
        ' Opens the criteria grid; its rows are then edited through the DataTable the grid is
        ' bound to.
        InvokePrivate(frm, "cmdCrit_Click", frm.cmdCrit, EventArgs.Empty)
        Dim tab As DataTable = CType(frm.dgvFilter.DataSource, DataTable)
        For Each drow As DataRow In tab.Rows
            Select Case CStr(drow("FieldCaption"))
                Case "Bewertung" : drow("OldValue") = ">= 30"        ' IDs 4 .. 12
                Case "Lektions-Anzahl" : drow("OldValue") = "0, 2"   ' IDs 2, 3, 5, 6, 8, 9, 11, 12
            End Select
        Next
        ' Limit: the first three.
        frm.cboLimitCrit.SelectedIndex = 2
        ' Limit rule index 2 with 3 keeps the first three entries in selection order.
        frm.txtLimit.Text = "3"

        ' Value 8 * ID >= 30 gives IDs 4 to 12, and lessons 0 or 2 keep IDs 5, 6, 8, 9, 11 and 12;
        ' the first three of these are 5, 6 and 8.
        Dim sel As clsSelection = gfrmFrame.MakeSelection()

        Assert.Equal(New Integer() {5, 6, 8}, IDs(sel))
        For intID As Integer = 1 To mintN_VOC
            ' Making the selection also writes to the results: their default indexer reads 1 for
            ' the three chosen IDs and 0 for all others.
            Assert.Equal(If(intID = 5 Or intID = 6 Or intID = 8, 1, 0), CInt(gResults(intID)))
        Next
    End Sub

    <Fact>
    Public Sub ChapterTree_SelectsTheEntriesOfAChapter_AndKeepsThemForTheFile()
        Dim frm As frmFilter = OpenTestFile()
        ' The path is kept so that the same file can be opened a second time.
        Dim strPathFile As String = gAct.PathFile
        ' The choice stored with the user's data of the file is the tree's choice when the file is
        ' opened again.
        gVFUserOpt.mstrChapSelect = "Kapitel B"
        ' Saves the user data of the file, the chapter choice included; a return of 0 is what the
        ' test takes as success.
        Assert.Equal(0, gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing))
        ' Opening the file again reads the stored choice "Kapitel B" into the chapter tree.
        Assert.True(gfrmFrame.OpenVF(strPathFile))
        Application.DoEvents()
        frm = gfrmFrame.FilterFrame()
        ' A change of the ranges makes the tree again; the choice stays.
        frm.RefreshChapDir(False)

        Dim sel As clsSelection = gfrmFrame.MakeSelection()

        ' Chapter B holds IDs 6 to 12, and the status topic names the chapter.
        Assert.Equal(New Integer() {6, 7, 8, 9, 10, 11, 12}, IDs(sel))
        Assert.Contains("Kapitel B", gStatus.mstrTopic)
    End Sub

    <Fact>
    Public Sub OpenVF_FileThatIsNoVocabularyFile_IsRefusedWithAMessage()
        ' A file holding only the text "Kaputt" is not a readable vocabulary file.
        Dim strPathFile As String = IO.Path.Combine(mstrRoot, "Kaputt.vok")
        Dim strMsg As String = ""
        IO.Directory.CreateDirectory(mstrRoot)
        IO.File.WriteAllText(strPathFile, "Kaputt")
        ' The program runs its main window: an error is shown to the user.
        gblnMainRuns = True
        Try
            Using tim As New Windows.Forms.Timer
                tim.Interval = 50
                AddHandler tim.Tick, Sub()
                                         ' The open forms are copied with ToArray because closing
                                         ' a form during the loop would change
                                         ' Application.OpenForms while it is being enumerated.
                                         For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                             If frm.GetType().Name <> "MessageBoxForm" Then Continue For
                                             ' The message box's form type and its private text
                                             ' field are found by name through reflection, since
                                             ' the box offers no public way to read its text.
                                             strMsg = CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm))
                                             frm.Close()
                                         Next
                                     End Sub
                tim.Start()
                ' OpenVF returns False, and the message box is shown during the call, so the timer
                ' closes it before OpenVF returns.
                Assert.False(gfrmFrame.OpenVF(strPathFile))
            End Using
        Finally
            ' Reset in Finally so that later tests never show message boxes, even when this one
            ' fails.
            gblnMainRuns = False
        End Try
        Assert.Contains("keine lesbare Vokabeldatei", strMsg)
    End Sub

    <Fact>
    Public Sub ChapterTree_CountFollowsTheFurtherFilter_HiddenChaptersKeepTheirTick()
        Dim frm As frmFilter = OpenTestFile()
        ' Select all ticks every chapter, so all 12 entries count.
        InvokePrivate(frm, "cmdSelAll_Click", frm.cmdSelAll, EventArgs.Empty)
        frm.picChapDir.Refresh()
        Assert.Equal(CultStr(mintN_VOC), frm.lblSel.Text)
        ' Value 1 - 80: IDs 1 to 10, both chapters stay.
        frm.chkShowFilter.Checked = True
        frm.cboVal.SelectedIndex = 4
        frm.picChapDir.Refresh()
        Assert.Equal("10", frm.lblSel.Text)
        ' Value 80 - 100: only chapter B shows; back to all values, chapter A keeps its tick
        frm.cboVal.SelectedIndex = 7
        frm.picChapDir.Refresh()
        Assert.Equal("3", frm.lblSel.Text)
        ' Index 0 shows all values again; a count of 12 proves that chapter A's tick lasted
        ' through the time the chapter was hidden.
        frm.cboVal.SelectedIndex = 0
        frm.picChapDir.Refresh()
        Assert.Equal(CultStr(mintN_VOC), frm.lblSel.Text)
    End Sub

    <Fact>
    Public Sub Limit_KeepsTheOrderAndChoosesByRule()
        ' Sizes the results for six entries.
        gResults.ReDimResult(6)
        For intID As Integer = 1 To 6
            ' Choose is 1-based, so the values of IDs 1 to 6 are 50, 10, 90, 10, 70 and 30; IDs 1,
            ' 3 and 5 get a bookmark.
            gResults.bytValue(intID) = CByte(Choose(intID, 50, 10, 90, 10, 70, 30))
            gResults.bytBook(intID) = CByte(intID Mod 2)
        Next
        Dim aintExpected()() As Integer = {
            New Integer() {2, 1},        ' 3: the last two
            New Integer() {2, 4},        ' 6: the two worst (equal values keep their order)
            New Integer() {3, 5},        ' 7: the two best
            New Integer() {1, 3, 5}}     ' 12: with bookmark (any count)
        ' Rule codes in the same order as the expected rows above.
        Dim aintCrit() As Integer = {3, 6, 7, 12}
        For intK As Integer = 0 To 3
            Dim sel As New clsSelection
            ' Entries are added in reverse ID order, so "last" and "first" differ from ID order.
            For Each intID As Integer In {6, 5, 4, 3, 2, 1}
                sel.Add(intID)
            Next
            ' Limit n = 2: the last two are 2 and 1, the two worst are 2 and 4 (value 10 each),
            ' the two best are 3 (90) and 5 (70); the bookmark rule keeps all three bookmarked
            ' entries although n is 2.
            sel.Limit(aintCrit(intK), 2, gResults)
            Dim aint() As Integer = IDs(sel)
            ' Both arrays are sorted so that only which IDs were kept is compared, not their
            ' order.
            Array.Sort(aintExpected(intK))
            Array.Sort(aint)
            Assert.Equal(aintExpected(intK), aint)
        Next
        ' The first n keep the selection's order.
        Dim selFirst As New clsSelection
        For Each intID As Integer In {6, 5, 4}
            selFirst.Add(intID)
        Next
        ' Rule 2 keeps the first n in selection order, so the result is 6, 5 and not sorted by ID.
        selFirst.Limit(2, 2, gResults)
        Assert.Equal(New Integer() {6, 5}, IDs(selFirst))
        ' A limit of more than the count keeps all.
        selFirst.Limit(4, 10, gResults)
        Assert.Equal(2, selFirst.Count)
    End Sub

    <Fact>
    Public Sub FilterCond_ComparesNumbersAndTexts()
        Dim condRange As New clsFilterCond("Voc", "x", genuFT.Value, frmFilter.menuVarType.Int)
        condRange.meintCompTypeMin = frmFilter.menuCompTypeMin.GreaterOrEqual
        condRange.mintIntegerMin = 3
        condRange.meintCompTypeMax = frmFilter.menuCompTypeMax.Less
        condRange.mintIntegerMax = 17
        ' GreaterOrEqual 3 and Less 17: 2 fails, 3 and 16 pass, and 17 fails at the open upper
        ' bound.
        Assert.False(condRange.Matches(2.0F))
        Assert.True(condRange.Matches(3.0F))
        Assert.True(condRange.Matches(16.0F))
        Assert.False(condRange.Matches(17.0F))

        Dim condText As New clsFilterCond("Voc", "C1", genuFT.VocCapt, frmFilter.menuVarType.Str)
        condText.meintCompTypeMin = frmFilter.menuCompTypeMin.Equal
        ' Stars allow any text around "ver", and "Vervielfältigung" matches although it starts
        ' with a capital V, so case is ignored.
        condText.mstrStrMin = "*ver*"
        Assert.True(condText.Matches("Vervielfältigung"))
        Assert.False(condText.Matches("Haus"))
        ' Without stars the whole text must match: "haus" matches "Haus" but not "Hause".
        condText.mstrStrMin = "haus"
        Assert.True(condText.Matches("Haus"))
        Assert.False(condText.Matches("Hause"))

        ' 'a' - 'm': a text starting with m is inside the range, one starting with n is not.
        Dim condSpan As New clsFilterCond("Voc", "C1", genuFT.VocCapt, frmFilter.menuVarType.Str)
        condSpan.meintCompTypeMin = frmFilter.menuCompTypeMin.GreaterOrEqual
        condSpan.mstrStrMin = "a"
        condSpan.meintCompTypeMax = frmFilter.menuCompTypeMax.LessOrEqual
        condSpan.mstrStrMax = "m"
        ' "Maus" starts with m and passes the bound "m" in spite of its capital; "Nase" lies
        ' beyond it.
        Assert.True(condSpan.Matches("Maus"))
        Assert.False(condSpan.Matches("Nase"))

        ' A fresh condition on the same field with no bounds set uses the same field but is not
        ' equal, so the comparison settings count in IsEqualTo.
        Assert.True(condRange.UsesSameFieldAs(New clsFilterCond("Voc", "x", genuFT.Value, frmFilter.menuVarType.Int)))
        Assert.False(condRange.IsEqualTo(New clsFilterCond("Voc", "x", genuFT.Value, frmFilter.menuVarType.Int)))
    End Sub

    <Fact>
    Public Sub FilterChange_AppliesItsActionAndSparesDivisionByZero()
        Dim chg As New clsFilterChange("x", genuFT.Value, frmFilter.menuVarType.Int)
        Dim intV As Integer = 40
        chg.mintValInteger = 5
        chg.meintAction = frmFilter.menuChangeAction.Subtract
        ' Subtract 5 turns 40 into 35.
        chg.ApplyToInteger(intV)
        Assert.Equal(35, intV)
        chg.meintAction = frmFilter.menuChangeAction.Divide
        chg.mintValInteger = 0
        ' Dividing by 0 leaves the value at 35.
        chg.ApplyToInteger(intV)
        Assert.Equal(35, intV)

        Dim chgText As New clsFilterChange("T", genuFT.SelText, frmFilter.menuVarType.Str)
        Dim strV As String = "ab"
        chgText.mstrValStr = "cd"
        chgText.meintAction = frmFilter.menuChangeAction.Add
        ' For texts, Add appends: "ab" becomes "abcd".
        chgText.ApplyToString(strV)
        Assert.Equal("abcd", strV)
    End Sub

End Class
