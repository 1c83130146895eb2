''' <summary>
''' Dialog to create or delete the additional categories of the vocabulary file. A category is a
''' table of gVF.mdset ("T" with the ID column "T_Nr" and the name column "T") and a column of the
''' vocabulary table: a reference "T_Ref" to a row of the table, or the value itself in the column
''' "T" (a number or a text between the table's "Min" and "Max", or an attribute with an "Alias").
''' </summary>
Partial Friend Class frmDBTables
    Inherits System.Windows.Forms.Form

    Private mblnActivated As Boolean

    ' Kinds of category in the order of cboType
    Private Shared ReadOnly meintTypeOfCbo() As genuFT = {genuFT.SelRef, genuFT.SelNum, genuFT.SelText, genuFT.SelAttr}

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmDBTables_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True
        CboFill(cboType, Ty("Auswahl aus einer Liste (Verweis)#Zahl#Text#Merkmal§§"), 0)
        txtName.Text = ""
        RefreshList()
    End Sub

    ' Lists the categories: the tables of the file that have a column in the vocabulary table.
    Private Sub RefreshList()
        lstTables.Items.Clear()
        For Each dcol As DataColumn In gVF.mdtabVoc.Columns
            Select Case clsVF.GetFieldType(dcol)
                Case genuFT.SelRef
                    lstTables.Items.Add(clsVF.TableOfIDRefColumn(dcol.ColumnName))
                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    lstTables.Items.Add(dcol.ColumnName)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Creates the category vstrName of kind veintType: its table and its column of the
    ''' vocabulary table, and offers it for the table columns and the sort. False (with a message)
    ''' for an empty or used name.
    ''' </summary>
    Private Function CreateCat(ByVal vstrName As String, ByVal veintType As genuFT) As Boolean
        Dim dtab As DataTable
        Dim dcolID As DataColumn

        vstrName = Trim(vstrName)
        If vstrName = "" OrElse vstrName.IndexOfAny("[]{}.".ToCharArray()) >= 0 OrElse vstrName.StartsWith("_") Then
            MsgBox(Ty("Bitte geben Sie einen Namen ohne die Zeichen [ ] { } . ein, der nicht mit _ beginnt!§§"), MsgBoxStyle.Exclamation)
            Return False
        End If
        If gVF.mdset.Tables.Contains(vstrName) OrElse gVF.mdtabVoc.Columns.Contains(vstrName) OrElse gVF.mdtabVoc.Columns.Contains(clsVF.IDRefColumn(vstrName)) Then
            MsgBox(Tx(Ty("Der Name '~1' wird in dieser Vokabeldatei bereits verwendet.§§"), vstrName), MsgBoxStyle.Exclamation)
            Return False
        End If

        dtab = New DataTable(vstrName)
        dcolID = dtab.Columns.Add(clsVF.IDColumn(vstrName), GetType(Integer))
        dtab.Columns.Add(vstrName, GetType(String))
        dtab.PrimaryKey = New DataColumn() {dcolID}
        Select Case veintType
            Case genuFT.SelRef
                gVF.mdtabVoc.Columns.Add(clsVF.IDRefColumn(vstrName), GetType(Integer))
            Case genuFT.SelNum
                dtab.Columns.Add("Min", GetType(Double))
                dtab.Columns.Add("Max", GetType(Double))
                gVF.mdtabVoc.Columns.Add(vstrName, GetType(Double))
            Case genuFT.SelText
                dtab.Columns.Add("Min", GetType(String))
                dtab.Columns.Add("Max", GetType(String))
                gVF.mdtabVoc.Columns.Add(vstrName, GetType(String))
            Case genuFT.SelAttr
                dtab.Columns.Add("Alias", GetType(String))
                gVF.mdtabVoc.Columns.Add(vstrName, GetType(String))
        End Select
        gVF.mdset.Tables.Add(dtab)

        ' The new field is offered in the table columns and the sort.
        If veintType = genuFT.SelRef Then
            gVF.mstrAllowEditVoc &= "{" & vstrName & ".[" & vstrName & "]}"
        Else
            gVF.mstrAllowEditVoc &= "{" & vstrName & "}"
        End If
        gVF.mstrAllowSort &= "[" & vstrName & "]"
        Return True
    End Function

    ''' <summary>
    ''' Deletes the category vstrName: its table, its column of the vocabulary table (with the
    ''' entries' values) and its place in the column, sort and category settings.
    ''' </summary>
    Private Sub DeleteCat(ByVal vstrName As String)
        If gVF.mdtabVoc.Columns.Contains(clsVF.IDRefColumn(vstrName)) Then gVF.mdtabVoc.Columns.Remove(clsVF.IDRefColumn(vstrName))
        If gVF.mdtabVoc.Columns.Contains(vstrName) Then gVF.mdtabVoc.Columns.Remove(vstrName)
        If gVF.mdset.Tables.Contains(vstrName) Then gVF.mdset.Tables.Remove(vstrName)

        gVF.mstrAllowEditVoc = RemoveSpec(gVF.mstrAllowEditVoc, vstrName)
        gVF.mstrSetEditVoc = RemoveSpec(gVF.mstrSetEditVoc, vstrName)
        gVFUserOpt.mstrSetEditVoc = RemoveSpec(gVFUserOpt.mstrSetEditVoc, vstrName)
        gVFUserOpt.mstrSetEditAdd = RemoveSpec(gVFUserOpt.mstrSetEditAdd, vstrName)
        gVFUserOpt.mstrSetEditCat = RemoveSpec(gVFUserOpt.mstrSetEditCat, vstrName)
        gVF.mstrAllowSort = SReplace(gVF.mstrAllowSort, "[" & vstrName & "]", "")
        gVF.mstrSetSort = RemoveSpec(gVF.mstrSetSort, vstrName)
        gVFUserOpt.mstrSetSort = RemoveSpec(gVFUserOpt.mstrSetSort, vstrName)
    End Sub

    ' Drops the items "{...}" of a spec string that name the field or table vstrName.
    Private Shared Function RemoveSpec(ByVal vstrSpec As String, ByVal vstrName As String) As String
        Dim sb As New Text.StringBuilder
        Dim intFirst, intLast As Integer
        Dim strItem As String

        vstrSpec = If(vstrSpec, "")
        Do
            intFirst = InStr(vstrSpec, "{")
            If intFirst = 0 Then Exit Do
            intLast = InStr(intFirst, vstrSpec, "}")
            If intLast = 0 Then Exit Do
            strItem = Mid(vstrSpec, intFirst, intLast - intFirst + 1)
            If InStr(strItem, "{" & vstrName & "}") = 0 And InStr(strItem, "{" & vstrName & ".") = 0 And InStr(strItem, ".[" & vstrName & "]") = 0 And InStr(strItem, "{[" & vstrName & "]") = 0 Then
                sb.Append(strItem)
            End If
            vstrSpec = Mid(vstrSpec, intLast + 1)
        Loop
        Return sb.ToString()
    End Function

    Private Sub cmdCreate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCreate.Click
        If CreateCat(txtName.Text, meintTypeOfCbo(MaxInt(cboType.SelectedIndex, 0))) Then
            txtName.Text = ""
            RefreshList()
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelete.Click
        Dim strName As String

        If lstTables.SelectedIndex < 0 Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If
        strName = CStr(lstTables.SelectedItem)
        If MsgBox(Tx(Ty("Möchten Sie die Zusatzkategorie '~1' mit allen ihren Einträgen unwiderruflich löschen?§§"), strName), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, Ty("Zusatzkategorie löschen§§")) <> MsgBoxResult.Yes Then Exit Sub
        DeleteCat(strName)
        RefreshList()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        DialogResult = DialogResult.OK
        FormHide(Me, genuForm.DBTables, mblnActivated)
    End Sub

    Private Sub frmDBTables_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closed by the user, the dialog ends as Cancel (a dialog is hidden, not disposed); the
        ' next showing sets it up again.
        If UserIsClosing(Me, e) Then mblnActivated = False
    End Sub

End Class
