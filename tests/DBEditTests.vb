Imports System.ComponentModel
Imports System.IO
Imports System.Reflection

''' <summary>
''' The editor frmDBEdit, opened as the main window opens it (Edit / Vokabeln bearbeiten), on a
''' small vocabulary file that each test writes: entries Haus/house, Maus/mouse, Baum/tree with
''' the text category "Thema".
''' </summary>
<Collection("Program")>
Public Class DBEditTests
    Implements IDisposable

    Private ReadOnly mstrDir As String
    Private ReadOnly mstrFile As String
    Private mfrm As frmDBEdit
    ' Texts of the message boxes that the watcher answered
    Private ReadOnly mlstMessages As New List(Of String)

    Public Sub New()
        mstrDir = Path.Combine(Path.GetTempPath(), "DBEditTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mstrDir)
        mstrFile = Path.Combine(mstrDir, "Test.vt3")

        clsUser.mstrPathRoot = Path.Combine(mstrDir, "root")
        CreateGlobals()
        gUser.Login("Test", "t")
        gVF.Clear()
        gVF.mdtabVoc.Columns.Add("Thema", GetType(String))
        Dim tabThema As New DataTable("Thema")
        tabThema.Columns.Add("Thema_Nr", GetType(Integer))
        tabThema.Columns.Add("Thema", GetType(String))
        tabThema.Columns.Add("Min", GetType(String))
        tabThema.Columns.Add("Max", GetType(String))
        tabThema.Rows.Add(1, "Tiere", "", "")
        gVF.mdset.Tables.Add(tabThema)
        AddRow(1, "Haus", "house", "Wohnen")
        AddRow(2, "Maus", "mouse", "Tiere")
        AddRow(3, "Baum", "tree", "Natur")
        ' Empty, so that loading offers every column (the category too).
        gVF.mstrAllowEditVoc = ""
        gVF.mstrAllowSort = ""
        Assert.True(gVF.Save(mstrFile))
    End Sub

    Private Shared Sub AddRow(ByVal vintNr As Integer, ByVal vstr1 As String, ByVal vstr2 As String, ByVal vstrThema As String)
        Dim drow As DataRow = gVF.mdtabVoc.NewRow()
        drow("Nr") = vintNr
        drow("L1") = EntryText(vstr1)
        drow("L2") = EntryText(vstr2)
        drow("Thema") = vstrThema
        drow("DateCreated") = Date.Today
        drow("DateChanged") = Date.Today
        gVF.mdtabVoc.Rows.Add(drow)
        gVF.VocCaptRefresh(drow, 1)
        gVF.VocCaptRefresh(drow, 2)
    End Sub

    Private Shared Function EntryText(ByVal vstrWord As String) As String
        Return vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]" & vstrWord & "[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
    End Function

    ' Opens the file and the editor as the user does.
    Private Sub OpenEditor()
        mtmrWatch = New Timer With {.Interval = 50}
        AddHandler mtmrWatch.Tick, AddressOf Watch
        mtmrWatch.Start()
        Vokabeltrainer.My.MyProject.Forms.frmDBEdit = Nothing
        gfrmFrame = New frmFrame
        Assert.Equal(genuVFOpenError.None, gAct.LoadVT3VF(mstrFile))
        gfrmFrame.Show()
        gfrmFrame.mmuEditVoc_Click(gfrmFrame.mmuEditVoc, EventArgs.Empty)
        For Each frm As Form In gfrmFrame.MdiChildren
            If TypeOf frm Is frmDBEdit Then mfrm = CType(frm, frmDBEdit)
        Next
        Assert.NotNull(mfrm)
        Pump()
        ' The first activation builds the grid (ActivateForm); without a window manager the
        ' event may not come, so it is raised here (a second call does nothing).
        CallPrivate(mfrm, "frmDBEdit_Activated", mfrm, EventArgs.Empty)
        Pump()
        Assert.True(mfrm.dgvVoc.RowCount > 1)
        ' Opening asks nothing.
        Assert.Empty(mlstMessages)
    End Sub

    Private Shared Sub Pump()
        For intI As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function CallPrivate(ByVal vobj As Object, ByVal vstrName As String, ByVal ParamArray vobjArgs() As Object) As Object
        Return vobj.GetType().GetMethod(vstrName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(vobj, vobjArgs)
    End Function

    ' Raises an event of a control as a focus change does (OnEnter, OnValidating); without a
    ' window manager the focus does not move under Xvfb.
    Private Shared Sub Raise(ByVal vctl As Control, ByVal vstrOnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(vstrOnEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(vctl, New Object() {e})
    End Sub

    ' Types a text into an empty box of the entry tab: the box takes the focus, gets the text and
    ' is left.
    Private Shared Sub TypeInto(ByVal rtf As RichTextBox, ByVal vstrText As String)
        Raise(rtf, "OnEnter", EventArgs.Empty)
        rtf.Text = vstrText
        Raise(rtf, "OnValidating", New CancelEventArgs())
    End Sub

    ''' <summary>
    ''' Runs vact with veintAnswer for the message boxes it opens and vactDialog for its other
    ''' dialogs (see Watch).
    ''' </summary>
    Private Sub WithModalAnswers(ByVal veintAnswer As DialogResult, ByVal vact As Action, Optional ByVal vactDialog As Action(Of Form) = Nothing)
        meintAnswer = veintAnswer
        mactDialog = vactDialog
        Try
            vact()
        Finally
            meintAnswer = DialogResult.OK
            mactDialog = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The editor's OK saves the file; it is read anew from disk.
    ''' </summary>
    Private Function SavedByOK() As clsVF
        WithModalAnswers(DialogResult.OK, Sub() mfrm.mmuOK_Click(Nothing, Nothing))
        Dim vf As New clsVF
        Assert.Equal(genuVFOpenError.None, vf.Load(mstrFile))
        Return vf
    End Function

    ' A timer answers every modal window of the test: a message box with meintAnswer (its text
    ' is kept in mlstMessages), another dialog with mactDialog, else it is cancelled (its type
    ' kept in mlstMessages).
    Private meintAnswer As DialogResult = DialogResult.OK
    Private mactDialog As Action(Of Form)
    Private mtmrWatch As Timer

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not frm.Visible OrElse Not frm.Modal Then Continue For
            If frm.GetType().Name = "MessageBoxForm" Then
                Dim fld As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                mlstMessages.Add(If(fld Is Nothing, frm.Text, CStr(fld.GetValue(frm))))
                frm.DialogResult = meintAnswer
            ElseIf mactDialog IsNot Nothing Then
                mactDialog(frm)
            Else
                mlstMessages.Add(frm.GetType().Name)
                frm.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ' Moves the current cell of a grid to the next row. The grid of Mono does not raise
    ' RowValidated for the row left (that of .NET does), so it is raised here as .NET does.
    Private Shared Sub LeaveRow(ByVal dgv As DataGridView, ByVal vintRow As Integer)
        dgv.CurrentCell = dgv.Rows(vintRow + 1).Cells(dgv.CurrentCell.ColumnIndex)
        GetType(DataGridView).GetMethod("OnRowValidated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dgv, New Object() {New DataGridViewCellEventArgs(0, vintRow)})
        Pump()
    End Sub

    Private Function ShownIDs() As List(Of Integer)
        Dim lst As New List(Of Integer)
        For intRow As Integer = 0 To mfrm.dgvVoc.RowCount - 2
            lst.Add(CInt(mfrm.dgvVoc.Rows(intRow).Cells("Nr").Value))
        Next
        Return lst
    End Function

    <Fact>
    Public Sub AddEntry_TypedOnBothSides_IsSavedWithNewNr()
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgEntry
        Pump()

        Raise(mfrm.cmdAddEntry, "OnClick", EventArgs.Empty)
        Pump()
        Assert.NotNull(gVF.mdtabVoc.Rows.Find(4))

        TypeInto(mfrm.rtfVok_1_1, "Katze")
        TypeInto(mfrm.rtfVok_2_1, "cat")

        ' Reopened from disk, the entry is there with the next number.
        Dim vf As clsVF = SavedByOK()
        Dim drow As DataRow = vf.mdtabVoc.Rows.Find(4)
        Assert.NotNull(drow)
        Assert.Equal("Katze", clsVF.CaptionOfEntry(CStr(drow("L1"))))
        Assert.Equal("cat", clsVF.CaptionOfEntry(CStr(drow("L2"))))
        Assert.Equal(4, vf.mdtabVoc.Rows.Count)
    End Sub

    <Fact>
    Public Sub DeleteEntry_Confirmed_RemovesIt_Refused_KeepsIt()
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgEntry
        Pump()
        mfrm.dgvVoc.CurrentCell = mfrm.dgvVoc.Rows(1).Cells(0)
        Dim intID As Integer = ShownIDs()(1)

        WithModalAnswers(DialogResult.No, Sub() Raise(mfrm.cmdDeleteEntry, "OnClick", EventArgs.Empty))
        Assert.NotNull(gVF.mdtabVoc.Rows.Find(intID))

        WithModalAnswers(DialogResult.Yes, Sub() Raise(mfrm.cmdDeleteEntry, "OnClick", EventArgs.Empty))
        Assert.Null(gVF.mdtabVoc.Rows.Find(intID))
        Assert.Equal(2, gVF.mdtabVoc.Rows.Count)
        Assert.DoesNotContain(intID, ShownIDs())
    End Sub

    <Fact>
    Public Sub TableTab_EditedCell_IsWrittenToTheEntry_ReadOnlyColumnIsNot()
        ' A chapter (a reference category) for the entries.
        Dim tabKap As New DataTable("Kapitel")
        tabKap.Columns.Add("Kapitel_Nr", GetType(Integer))
        tabKap.Columns.Add("Kapitel", GetType(String))
        tabKap.Rows.Add(1, "1 Zu Hause")
        tabKap.Rows.Add(2, "2 Unterwegs")
        gVF.mdset.Tables.Add(tabKap)
        gVF.mdtabVoc.Columns.Add("Kapitel_Ref", GetType(Integer))
        For Each drow As DataRow In gVF.mdtabVoc.Rows
            drow("Kapitel_Ref") = 1
        Next
        Assert.True(gVF.Save(mstrFile))
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgTable
        Pump()
        Dim intID As Integer = ShownIDs()(0)

        mfrm.dgvVoc.CurrentCell = mfrm.dgvVoc.Rows(0).Cells("Thema")
        mfrm.dgvVoc.Rows(0).Cells("Thema").Value = "Garten"
        LeaveRow(mfrm.dgvVoc, 0)
        Pump()
        Assert.Equal("Garten", CStr(gVF.mdtabVoc.Rows.Find(intID)("Thema")))
        Assert.Equal("Garten", CStr(mfrm.dgvVoc.Rows(0).Cells("Thema").Value))

        ' The number is kept by the program.
        Assert.True(mfrm.dgvVoc.Columns("Nr").ReadOnly)
        Assert.False(mfrm.dgvVoc.Columns("Thema").ReadOnly)

        ' A chapter cell shows the chapter's name and takes a chosen name back as the chapter.
        Assert.Equal("1 Zu Hause", CStr(mfrm.dgvVoc.Rows(1).Cells("Kapitel").FormattedValue))
        mfrm.dgvVoc.CurrentCell = mfrm.dgvVoc.Rows(1).Cells("Kapitel")
        mfrm.dgvVoc.Rows(1).Cells("Kapitel").Value = "2 Unterwegs"
        LeaveRow(mfrm.dgvVoc, 1)
        Assert.Equal(2, CInt(gVF.mdtabVoc.Rows.Find(ShownIDs()(1))("Kapitel_Ref")))
    End Sub

    <Fact>
    Public Sub Search_FindsTheEntry_EmptyTextIsRefused()
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgEntry
        Pump()

        mfrm.txtSearch.Text = ""
        WithModalAnswers(DialogResult.OK, Sub() Raise(mfrm.cmdSearch, "OnClick", EventArgs.Empty))
        Assert.Equal(New List(Of String) From {Ty("Bitte geben Sie einen Suchtext ein!§00743§")}, mlstMessages)

        mlstMessages.Clear()
        mfrm.txtSearch.Text = "Baum"
        WithModalAnswers(DialogResult.OK, Sub() Raise(mfrm.cmdSearch, "OnClick", EventArgs.Empty))
        Assert.Empty(mlstMessages)
        Assert.Equal(3, ShownIDs()(mfrm.dgvVoc.CurrentRow.Index))
    End Sub

    <Fact>
    Public Sub Sort_ByFirstLanguageDescending_OrdersTheGrid()
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgTable
        Pump()
        Assert.Equal(New List(Of Integer) From {1, 2, 3}, ShownIDs())

        ' The sort dialog: first language ("C1"), descending.
        WithModalAnswers(DialogResult.OK, Sub() mfrm.mmuSort_Click(mfrm.mmuSort, EventArgs.Empty),
            Sub(frm As Form)
                Dim frmS As frmSort = TryCast(frm, frmSort)
                If frmS Is Nothing Then Exit Sub
                frmS.cboSort_1.SelectedItem = gVF.FieldNameReal("1")
                frmS.chkDesc_1.Checked = True
                frmS.cmdOK.PerformClick()
            End Sub)
        Pump()

        ' Maus, Haus, Baum
        Assert.Equal(New List(Of Integer) From {2, 1, 3}, ShownIDs())
        Assert.Equal("{Voc.[1] DESC}", gVFUserOpt.mstrSetSort)
    End Sub

    <Fact>
    Public Sub GapAndSortMark_MadeWithTheButtons_AreSavedWithTheOptionOff()
        gWinOpt.mblnEditViewRefreshPerm = False
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgEntry
        Pump()
        Dim intID As Integer = ShownIDs()(mfrm.dgvVoc.CurrentRow.Index)
        ' The box is left for the button before the button is clicked.
        Raise(mfrm.rtfVok_1_1, "OnEnter", EventArgs.Empty)
        Raise(mfrm.rtfVok_1_1, "OnValidating", New CancelEventArgs())

        ' "Haus": the gap takes "aus"; the cursor inside the gap removes it again.
        mfrm.rtfVok_1_1.Select(1, 3)
        Raise(mfrm.cmdAddGap, "OnClick", EventArgs.Empty)
        Assert.Contains("H[gap]aus[/gap]", CStr(gVF.mdtabVoc.Rows.Find(intID)("L1")))
        mfrm.rtfVok_1_1.Select(3, 0)
        Raise(mfrm.cmdRemoveGap, "OnClick", EventArgs.Empty)
        Assert.DoesNotContain("[gap]", CStr(gVF.mdtabVoc.Rows.Find(intID)("L1")))

        ' A sort mark on "H", in the saved file.
        mfrm.rtfVok_1_1.Select(0, 1)
        Raise(mfrm.cmdAddSort, "OnClick", EventArgs.Empty)
        Dim vf As clsVF = SavedByOK()
        Assert.Matches("\[srt\].*H\[/srt\]aus\[/lin\]", CStr(vf.mdtabVoc.Rows.Find(intID)("L1")))
    End Sub

    ''' <summary>
    ''' The editor on its table page, with the grid of category table "Thema".
    ''' </summary>
    Private Sub OpenCategoryGrid()
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgTable
        Pump()
        mfrm.cboCatTable_1.SelectedItem = "Thema"
        Pump()
    End Sub

    <Fact>
    Public Sub CategoryGrid_EditedCell_IsWrittenToTheCategoryTable()
        OpenCategoryGrid()
        Assert.True(mfrm.dgvCat_1.Visible)
        Assert.Equal(2, mfrm.dgvCat_1.RowCount)
        Assert.True(mfrm.dgvCat_1.Columns("Thema_Nr").ReadOnly)

        mfrm.dgvCat_1.CurrentCell = mfrm.dgvCat_1.Rows(0).Cells("Thema")
        mfrm.dgvCat_1.Rows(0).Cells("Thema").Value = "Haustiere"
        LeaveRow(mfrm.dgvCat_1, 0)
        Pump()
        Assert.Equal("Haustiere", CStr(gVF.mdset.Tables("Thema").Rows(0)("Thema")))
        Assert.Equal(1, CInt(gVF.mdset.Tables("Thema").Rows(0)("Thema_Nr")))
    End Sub

    <Fact>
    Public Sub CategoryGrid_RowDeletedByKey_IsAsked_AndLeavesTheSavedFile()
        OpenCategoryGrid()
        ' The row header selected, the Delete key pressed: No keeps the row, Yes deletes it.
        mfrm.dgvCat_1.Rows(0).Selected = True
        WithModalAnswers(DialogResult.No, Sub() Raise(mfrm.dgvCat_1, "OnKeyDown", New KeyEventArgs(Keys.Delete)))
        Assert.Equal(2, mfrm.dgvCat_1.RowCount)
        mfrm.dgvCat_1.Rows(0).Selected = True
        WithModalAnswers(DialogResult.Yes, Sub() Raise(mfrm.dgvCat_1, "OnKeyDown", New KeyEventArgs(Keys.Delete)))
        Assert.Equal(2, mlstMessages.Count)
        Assert.Equal(1, mfrm.dgvCat_1.RowCount)

        Dim vf As clsVF = SavedByOK()
        Assert.Equal(0, vf.mdset.Tables("Thema").Rows.Count)
    End Sub

    <Fact>
    Public Sub MediaDialog_AddedSoundAndPicture_StayInTheSavedEntry()
        File.WriteAllText(Path.Combine(mstrDir, "ton.wav"), "RIFF")
        File.WriteAllText(Path.Combine(mstrDir, "bild.png"), "PNG")
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgEntry
        Pump()
        Dim intID As Integer = ShownIDs()(mfrm.dgvVoc.CurrentRow.Index)
        ' The media box of the editor stays hidden; the dialog adds a sound and a picture.
        WithModalAnswers(DialogResult.OK, Sub() Raise(mfrm.cmdMed1, "OnClick", EventArgs.Empty),
            Sub(frm As Form)
                Dim frmM As frmMedia = TryCast(frm, frmMedia)
                If frmM Is Nothing Then Exit Sub
                frmM.AddFile(Path.Combine(mstrDir, "ton.wav"))
                frmM.cboMedType.SelectedIndex = genuMT.Pic
                frmM.AddFile(Path.Combine(mstrDir, "bild.png"))
                frmM.cmdOK.PerformClick()
            End Sub)

        ' Left as the Back button leaves it.
        ValidateControls(mfrm)
        Dim vf As clsVF = SavedByOK()
        Assert.Contains("[med][pic]bild.png[/pic][aud]ton.wav[/aud][/med]", CStr(vf.mdtabVoc.Rows.Find(intID)("L1")))
    End Sub

    <Fact>
    Public Sub Back_AfterOneEntryChanged_DatesOnlyThatEntry_OthersStayAsStored()
        Dim dtmOld As New Date(2024, 1, 15)
        For Each drow As DataRow In gVF.mdtabVoc.Rows
            drow("DateChanged") = dtmOld
            ' Laid out as in the sample file: no line break before [ent], LF alone.
            drow("L1") = CStr(drow("L1")).Replace(vbCr, "").TrimStart()
        Next
        Assert.True(gVF.Save(mstrFile))
        OpenEditor()
        mfrm.tabEdit.SelectedTab = mfrm.tpgEntry
        Pump()
        Dim intID1 As Integer = ShownIDs()(mfrm.dgvVoc.CurrentRow.Index)
        Dim strL1 As String = CStr(gVF.mdtabVoc.Rows.Find(intID1)("L1"))

        ' The first entry is only visited; the editor is left as the Back button leaves it, which
        ' validates every box (the separator boxes of all rows too).
        Raise(mfrm.rtfVok_1_1, "OnEnter", EventArgs.Empty)
        ValidateControls(mfrm)
        Raise(mfrm.txtVokSep_1_1, "OnEnter", EventArgs.Empty)
        Raise(mfrm.txtVokSep_1_1, "OnValidating", New CancelEventArgs())
        Raise(mfrm.cmdNext, "OnClick", EventArgs.Empty)
        Pump()
        Dim intID2 As Integer = ShownIDs()(mfrm.dgvVoc.CurrentRow.Index)
        Assert.NotEqual(intID1, intID2)
        TypeInto(mfrm.rtfVok_1_1, "Katze")
        ValidateControls(mfrm)
        Dim vf As clsVF = SavedByOK()
        Assert.Equal(Date.Today, CDate(vf.mdtabVoc.Rows.Find(intID2)("DateChanged")).Date)
        For Each drow As DataRow In vf.mdtabVoc.Rows
            If CInt(drow("Nr")) <> intID2 Then Assert.Equal(dtmOld, CDate(drow("DateChanged")).Date)
        Next
        Assert.Equal(strL1.Replace(vbCr, ""), CStr(vf.mdtabVoc.Rows.Find(intID1)("L1")).Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub Save_WithTheOptionOn_DropsEveryEmptyEntryAtTheEnd()
        AddRow(4, "", "", "")
        AddRow(5, "", "", "")
        Assert.True(gVF.Save(mstrFile))
        OpenEditor()
        gWinOpt.mblnEditDelEmptyEntries = True
        Assert.Equal(3, SavedByOK().mdtabVoc.Rows.Count)
    End Sub

    <Fact>
    Public Sub CategoryDialog_RowDeletedByKey_NewRowTypedWithReturn_GetsTheNextID()
        Dim tab As DataTable = gVF.mdset.Tables("Thema")
        Dim blnDone As Boolean
        tab.PrimaryKey = {tab.Columns("Thema_Nr")}
        Dim drow As DataRow = tab.NewRow()
        drow("Thema_Nr") = 2 : drow("Thema") = "Vögel"
        tab.Rows.Add(drow)
        Assert.True(gVF.Save(mstrFile))
        OpenEditor()
        WithModalAnswers(DialogResult.OK, Sub() mfrm.mmuCatEdit_Click(mfrm.mmuCatEdit, EventArgs.Empty),
            Sub(frm As Form)
                Dim dgv As DataGridView = CType(frm, frmDBCat).dgvCat
                If blnDone Or dgv.RowCount <> 3 Then Exit Sub
                blnDone = True
                ' Posted, so that the watch answers the question of the deletion
                frm.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            ' "Vögel" deleted with the Delete key (asked, Yes), then "Andere Tiere"
                            ' typed into the last, empty row, Return
                            dgv.Rows(1).Selected = True
                            meintAnswer = DialogResult.Yes
                            Raise(dgv, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                            meintAnswer = DialogResult.OK
                            dgv.CurrentCell = dgv.Rows(1).Cells("Thema")
                            dgv.BeginEdit(True)
                            dgv.EditingControl.Text = "Andere Tiere"
                            dgv.NotifyCurrentCellDirty(True)
                            CallPrivate(dgv, "ProcessDataGridViewKey", New KeyEventArgs(Keys.Enter))
                        Finally
                            CType(frm, frmDBCat).cmdOK.PerformClick()
                        End Try
                    End Sub))
            End Sub)
        Assert.Equal(1, mlstMessages.Count)
        tab = gVF.mdset.Tables("Thema")
        ' "Vögel" is gone, and its ID is not given to a new row before the file is saved.
        Assert.Single(tab.Select("Thema = 'Andere Tiere'"))
        Assert.Empty(tab.Select("Thema_Nr = 2"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If mtmrWatch IsNot Nothing Then mtmrWatch.Dispose()
            If mfrm IsNot Nothing AndAlso Not mfrm.IsDisposed Then mfrm.Dispose()
            Vokabeltrainer.My.MyProject.Forms.frmDBEdit = Nothing
            If gfrmFrame IsNot Nothing AndAlso Not gfrmFrame.IsDisposed Then gfrmFrame.Dispose()
        Finally
            Try
                Directory.Delete(mstrDir, True)
            Catch exc As IOException
            End Try
        End Try
    End Sub

End Class
