''' <summary>
''' Dialog to edit the entries of the additional categories: a grid over the table of the chosen
''' category (gVF.mdset), whose rows can be changed, added (with the next free ID) and deleted.
''' </summary>
Partial Friend Class frmDBCat
    Inherits System.Windows.Forms.Form

    Private mblnActivated As Boolean
    Private mblnChanging As Boolean
    Private WithEvents mdtabCat As DataTable

    Public Sub New()
        InitializeComponent()
        ' Mono's grid raises no UserDeletingRow for the rows that the Delete key removes.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler dgvCat.KeyDown, Sub(sender As Object, e As KeyEventArgs) DgvDeleteKey(dgvCat, e, AddressOf dgvCat_UserDeletingRow)
    End Sub

    Private Sub frmDBCat_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True

        mblnChanging = True
        cboTable.Items.Clear()
        For Each dcol As DataColumn In gVF.mdtabVoc.Columns
            Select Case clsVF.GetFieldType(dcol)
                Case genuFT.SelRef
                    cboTable.Items.Add(clsVF.TableOfIDRefColumn(dcol.ColumnName))
                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    cboTable.Items.Add(dcol.ColumnName)
            End Select
        Next
        mblnChanging = False
        If cboTable.Items.Count > 0 Then
            cboTable.SelectedIndex = 0
        Else
            dgvCat.DataSource = Nothing
        End If
    End Sub

    Private Sub cboTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTable.SelectedIndexChanged
        Dim strTable As String

        If mblnChanging Or cboTable.SelectedIndex < 0 Then Exit Sub
        dgvCat.EndEdit()
        strTable = CStr(cboTable.SelectedItem)
        mdtabCat = gVF.mdset.Tables(strTable)
        dgvCat.DataSource = mdtabCat
        If dgvCat.Columns.Contains(clsVF.IDColumn(strTable)) Then
            ' The ID is given by the program; references of the entries point to it.
            dgvCat.Columns(clsVF.IDColumn(strTable)).ReadOnly = True
        End If
    End Sub

    Private Sub mdtabCat_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs) Handles mdtabCat.TableNewRow
        Dim strTable As String

        If cboTable.SelectedIndex < 0 Then Exit Sub
        strTable = CStr(cboTable.SelectedItem)
        ' A new row gets the next free ID (one above the highest, counting rows not yet saved) as
        ' the grid makes it: Mono's grid commits the row before any DefaultValuesNeeded.
        e.Row(clsVF.IDColumn(strTable)) = MaxInt(gVF.IDMaxOfTable(strTable), MaxIDOfGrid(strTable)) + 1
    End Sub

    Private Sub dgvCat_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCat.CellEndEdit
        ' Mono's grid ends the edit of its new row by making the next new row at once, over the
        ' row not yet committed: the edited row is committed first.
        BindingContext(dgvCat.DataSource).EndCurrentEdit()
    End Sub

    Private Function MaxIDOfGrid(ByVal vstrTable As String) As Integer
        Dim intMax As Integer = 0

        For Each dgvr As DataGridViewRow In dgvCat.Rows
            If Not dgvr.IsNewRow Then intMax = MaxInt(intMax, ObjInt(dgvr.Cells(clsVF.IDColumn(vstrTable)).Value, 0, 0))
        Next
        Return intMax
    End Function

    Private Sub dgvCat_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) Handles dgvCat.UserDeletingRow
        Dim strTable As String
        Dim intID As Integer
        Dim intNRef As Integer
        Dim strMsg As String

        strTable = CStr(cboTable.SelectedItem)
        intID = ObjInt(e.Row.Cells(clsVF.IDColumn(strTable)).Value, 0, 0)
        ' Entries that refer to the row lose their reference.
        If gVF.mdtabVoc.Columns.Contains(clsVF.IDRefColumn(strTable)) Then
            For Each drow As DataRow In gVF.mdtabVoc.Rows
                If ObjInt(drow(clsVF.IDRefColumn(strTable)), 0, 0) = intID Then intNRef += 1
            Next
        End If
        strMsg = ""
        If intNRef > 0 Then strMsg = Tx(Ty("Gegenwärtig verweisen ~1 Vokabeleinträge auf diesen Eintrag; durch das Löschen werden diese Verweise ungültig.§§"), CultStr(intNRef, True)) & vbCrLf & vbCrLf
        strMsg &= Ty("Sind Sie sicher, dass Sie diese Zeile löschen möchten?§§")
        If MsgBox(strMsg, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, Tx(Ty("Eintrag in '~1' löschen§§"), strTable)) <> MsgBoxResult.Yes Then e.Cancel = True
    End Sub

    Private Sub dgvCat_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvCat.DataError
        MsgBox(Ty("Dieser Wert passt nicht in diese Spalte.§§"), MsgBoxStyle.Exclamation)
        e.Cancel = True
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        CloseForm()
    End Sub

    Private Sub CloseForm()
        dgvCat.EndEdit()
        dgvCat.DataSource = Nothing
        DialogResult = DialogResult.OK
        FormHide(Me, genuForm.DBCat, mblnActivated)
    End Sub

    Private Sub frmDBCat_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closed by the user, the dialog ends as Cancel (a dialog is hidden, not disposed); the
        ' next showing sets it up again.
        If UserIsClosing(Me, e) Then
            dgvCat.EndEdit()
            mblnActivated = False
        End If
    End Sub

End Class
