''' <summary>
''' Dialog to choose the sort order of the entries (up to gintSORT_MAX_N_FIELD fields, each
''' ascending or descending). clsSort fills it (PrepareFrm, SetToFrm) and reads it
''' (GetStringFromFrm).
''' </summary>
Partial Friend Class frmSort
    Inherits System.Windows.Forms.Form

    ' The boxes of sort entry 1 .. gintSORT_MAX_N_FIELD (index 0 is not used)
    Friend cboSort(gintSORT_MAX_N_FIELD) As ComboBox
    Friend chkDesc(gintSORT_MAX_N_FIELD) As CheckBox

    Public Sub New()
        InitializeComponent()
        cboSort(1) = cboSort_1
        cboSort(2) = cboSort_2
        cboSort(3) = cboSort_3
        chkDesc(1) = chkDesc_1
        chkDesc(2) = chkDesc_2
        chkDesc(3) = chkDesc_3
    End Sub

    ''' <summary>
    ''' Shows the dialog with the sort vstrUserSet (the file's sort vstrVFSet if it is empty) and
    ''' the fields that vstrVFAllow allows, and returns the chosen sort string; on Cancel
    ''' vstrUserSet unchanged. vSort, if given, receives the returned sort. With vblnReadOnly the
    ''' sort is only shown.
    ''' </summary>
    Friend Function FormResult(ByVal vstrUserSet As String, ByVal vstrVFSet As String, ByVal vstrVFAllow As String, _
                               ByVal vSort As clsSort, ByVal vblnReadOnly As Boolean) As String
        Dim objSort As New clsSort
        Dim strResult As String
        Dim intI As Integer

        objSort.PrepareFrm(Me, vstrVFAllow, gVF)
        objSort.FromString(IIf(vstrUserSet = "", vstrVFSet, vstrUserSet), gVF)
        objSort.SetToFrm(Me)
        For intI = 1 To gintSORT_MAX_N_FIELD
            cboSort(intI).Enabled = Not vblnReadOnly
            chkDesc(intI).Enabled = Not vblnReadOnly
        Next intI

        strResult = vstrUserSet
        If ShowDialog() = DialogResult.OK And Not vblnReadOnly Then
            strResult = clsSort.GetStringFromFrm(Me, gVF)
        End If
        If vSort IsNot Nothing Then vSort.FromString(strResult, gVF)
        Return strResult
    End Function

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Setting the result ends the dialog (it is hidden, not closed).
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
