''' <summary>
''' Dialog that finds duplicate entries of the vocabulary file: entries whose first language (or
''' both languages) read the same, ignoring case, styles and surrounding blanks. A duplicate can
''' be deleted from the list.
''' </summary>
Partial Friend Class frmDBTwins
    Inherits System.Windows.Forms.Form

    Private mblnActivated As Boolean

    Public Sub New()
        InitializeComponent()
        lvwTwins.Columns.Add("Nr", 60, HorizontalAlignment.Right)
        lvwTwins.Columns.Add(Ty("Sprache 1§§"), 210)
        lvwTwins.Columns.Add(Ty("Sprache 2§§"), 210)
    End Sub

    Private Sub frmDBTwins_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True
        lvwTwins.Columns(1).Text = gVF.mstrLang(1)
        lvwTwins.Columns(2).Text = gVF.mstrLang(2)
        SearchTwins()
    End Sub

    ' The text of an entry that duplicates are compared by.
    Private Shared Function CompareText(ByVal vstrEntry As String) As String
        Return clsVF.CaptionOfEntry(vstrEntry).Trim().ToLowerInvariant()
    End Function

    ''' <summary>
    ''' Lists all entries that have a duplicate, the duplicates one below the other.
    ''' </summary>
    Private Sub SearchTwins()
        Dim dicGroups As New Dictionary(Of String, List(Of DataRow))
        Dim strKey As String
        Dim intNTwins As Integer

        MousePointerHourglass()
        lvwTwins.BeginUpdate()
        lvwTwins.Items.Clear()
        For Each drow As DataRow In gVF.mdtabVoc.Rows
            strKey = CompareText(ObjStr(drow(gVF.mstrCOL_STR_ENT(1)), "", ""))
            If BlnOfChk(chkBothLangs) Then strKey &= vbTab & CompareText(ObjStr(drow(gVF.mstrCOL_STR_ENT(2)), "", ""))
            ' Empty entries are no duplicates of each other.
            If strKey.Trim() = "" Then Continue For
            If Not dicGroups.ContainsKey(strKey) Then dicGroups.Add(strKey, New List(Of DataRow))
            dicGroups(strKey).Add(drow)
        Next
        intNTwins = 0
        For Each lstRows As List(Of DataRow) In dicGroups.Values
            If lstRows.Count < 2 Then Continue For
            intNTwins += 1
            For Each drow As DataRow In lstRows
                Dim itm As New ListViewItem(DataStr(ObjInt(drow("Nr"), 0, 0)))
                itm.SubItems.Add(clsVF.CaptionOfEntry(ObjStr(drow(gVF.mstrCOL_STR_ENT(1)), "", "")))
                itm.SubItems.Add(clsVF.CaptionOfEntry(ObjStr(drow(gVF.mstrCOL_STR_ENT(2)), "", "")))
                itm.Tag = ObjInt(drow("Nr"), 0, 0)
                lvwTwins.Items.Add(itm)
            Next
        Next
        lvwTwins.EndUpdate()
        lblCount.Text = Tx(Ty("~1 mehrfach vorhandene Einträge§§"), CultStr(intNTwins, True))
        MousePointerDefault()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        SearchTwins()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Dim intID As Integer
        Dim drow As DataRow

        If lvwTwins.SelectedItems.Count = 0 Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If
        intID = CInt(lvwTwins.SelectedItems(0).Tag)
        drow = gVF.mdtabVoc.Rows.Find(intID)
        If drow Is Nothing Then Exit Sub
        If MsgBox(Ty("Möchten Sie diesen Vokabeleintrag unwiderruflich löschen?§§"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, Ty("Vokabeleintrag löschen§§")) <> MsgBoxResult.Yes Then Exit Sub

        gVF.mdtabVoc.Rows.Remove(drow)
        gVF.CalcNVoc()
        gVF.CalcVocIDMax(gResults)
        SearchTwins()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        DialogResult = DialogResult.OK
        FormHide(Me, genuForm.DBTwins, mblnActivated)
    End Sub

    Private Sub frmDBTwins_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closed by the user, the dialog ends as Cancel (a dialog is hidden, not disposed); the
        ' next showing sets it up again.
        If UserIsClosing(Me, e) Then mblnActivated = False
    End Sub

End Class
