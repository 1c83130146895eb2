''' <summary>
''' Dialog to choose the columns of the vocabulary table in the Table tab of frmDBEdit: which of
''' the fields the file allows (gVF.mstrAllowEditVoc) are shown, in which order
''' (gVFUserOpt.mstrSetEditVoc), and which learning results are shown as well.
''' </summary>
Partial Friend Class frmDBView
    Inherits System.Windows.Forms.Form

    Private mblnActivated As Boolean
    ' The field spec of each list item ("{Nr}", "{Kat.[Kat]}"), parallel to lstCols.Items
    Private ReadOnly mlstSpec As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmDBView_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True
        OptionsSet()
    End Sub

    ''' <summary>
    ''' The items "{...}" of a field spec string, in their order.
    ''' </summary>
    Private Shared Function SpecItems(ByVal vstrSpec As String) As List(Of String)
        Dim lst As New List(Of String)
        Dim intFirst, intLast As Integer

        vstrSpec = If(vstrSpec, "")
        Do
            intFirst = InStr(vstrSpec, "{")
            If intFirst = 0 Then Exit Do
            intLast = InStr(intFirst, vstrSpec, "}")
            If intLast = 0 Then Exit Do
            lst.Add(Mid(vstrSpec, intFirst, intLast - intFirst + 1))
            vstrSpec = Mid(vstrSpec, intLast + 1)
        Loop
        Return lst
    End Function

    ' The caption of a field spec item: the language for "{1}" and "{2}", the table for
    ' "{T.[T]}", else the field.
    Private Shared Function SpecCaption(ByVal vstrItem As String) As String
        Dim strField As String = Mid(vstrItem, 2, Len(vstrItem) - 2)
        Dim intPos As Integer = InStr(strField, ".[")

        If intPos > 0 Then Return Strings.Left(strField, intPos - 1)
        Select Case strField
            Case "1" : Return gVF.mstrLang(1)
            Case "2" : Return gVF.mstrLang(2)
            Case "DateCreated" : Return Ty("Erstellt am§§")
            Case "DateChanged" : Return Ty("Geändert am§§")
            Case Else : Return strField
        End Select
    End Function

    Private Sub OptionsSet()
        Dim lstAllow As List(Of String)
        Dim lstSet As List(Of String)
        Dim strSet As String

        strSet = gVFUserOpt.mstrSetEditVoc
        If strSet = "" Then strSet = gVF.mstrSetEditVoc
        If strSet = "" Then strSet = gVF.mstrAllowEditVoc
        lstAllow = SpecItems(gVF.mstrAllowEditVoc)
        lstSet = SpecItems(strSet)

        ' The shown columns first, in their order, then the other allowed fields.
        lstCols.Items.Clear()
        mlstSpec.Clear()
        For Each strItem As String In lstSet
            If lstAllow.Contains(strItem) And Not mlstSpec.Contains(strItem) Then
                mlstSpec.Add(strItem)
                lstCols.Items.Add(SpecCaption(strItem), True)
            End If
        Next
        For Each strItem As String In lstAllow
            If Not mlstSpec.Contains(strItem) Then
                mlstSpec.Add(strItem)
                lstCols.Items.Add(SpecCaption(strItem), False)
            End If
        Next

        SetChk(chkResValue, gWinOpt.mblnViewResultsValue)
        SetChk(chkResFirstLearned, gWinOpt.mblnViewResultsFirstLearned)
        SetChk(chkResLastLearned, gWinOpt.mblnViewResultsLastLearned)
        SetChk(chkResAge, gWinOpt.mblnViewResultsAge)
        SetChk(chkResUnits, gWinOpt.mblnViewResultsUnits)
        SetChk(chkResTutBox, gWinOpt.mblnViewResultsTutBox)
        SetChk(chkResBook, gWinOpt.mblnViewResultsBook)
    End Sub

    Private Sub OptionsGet()
        Dim sb As New Text.StringBuilder
        Dim intI As Integer

        For intI = 0 To lstCols.Items.Count - 1
            If lstCols.GetItemChecked(intI) Then sb.Append(mlstSpec(intI))
        Next intI
        gVFUserOpt.mstrSetEditVoc = sb.ToString()

        gWinOpt.mblnViewResultsValue = BlnOfChk(chkResValue)
        gWinOpt.mblnViewResultsFirstLearned = BlnOfChk(chkResFirstLearned)
        gWinOpt.mblnViewResultsLastLearned = BlnOfChk(chkResLastLearned)
        gWinOpt.mblnViewResultsAge = BlnOfChk(chkResAge)
        gWinOpt.mblnViewResultsUnits = BlnOfChk(chkResUnits)
        gWinOpt.mblnViewResultsTutBox = BlnOfChk(chkResTutBox)
        gWinOpt.mblnViewResultsBook = BlnOfChk(chkResBook)
    End Sub

    ' Moves the selected column one place up (-1) or down (+1).
    Private Sub MoveSelected(ByVal vintStep As Integer)
        Dim intI As Integer = lstCols.SelectedIndex
        Dim intJ As Integer = intI + vintStep
        Dim strCaption As String
        Dim blnChecked As Boolean
        Dim strSpec As String

        If intI < 0 Or intJ < 0 Or intJ >= lstCols.Items.Count Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If
        strCaption = CStr(lstCols.Items(intI))
        blnChecked = lstCols.GetItemChecked(intI)
        strSpec = mlstSpec(intI)
        lstCols.Items.RemoveAt(intI)
        mlstSpec.RemoveAt(intI)
        lstCols.Items.Insert(intJ, strCaption)
        lstCols.SetItemChecked(intJ, blnChecked)
        mlstSpec.Insert(intJ, strSpec)
        lstCols.SelectedIndex = intJ
    End Sub

    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUp.Click
        MoveSelected(-1)
    End Sub

    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDown.Click
        MoveSelected(1)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If lstCols.CheckedItems.Count = 0 Then
            MsgBox(Ty("Bitte wählen Sie mindestens eine Spalte aus!§§"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        OptionsGet()
        DialogResult = DialogResult.OK
        FormHide(Me, genuForm.DBView, mblnActivated)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        FormHide(Me, genuForm.DBView, mblnActivated)
    End Sub

    Private Sub frmDBView_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closed by the user, the dialog ends as Cancel (a dialog is hidden, not disposed); the
        ' next showing sets it up again.
        If UserIsClosing(Me, e) Then mblnActivated = False
    End Sub

End Class
