''' <summary>
''' Settings of the editor frmDBEdit (gWinOpt): when the layout and the preview are refreshed,
''' what new entries take over, what the preview shows, and the font sizes of grids and preview.
''' </summary>
Partial Friend Class frmDBEditOpt
    Inherits System.Windows.Forms.Form

    Private mblnActivated As Boolean

    ' Font size settings of the grids (gWinOpt.mshoEditDbgFontSize 0 .. 4)
    Private Const mstrDBG_FONT_SIZES As String = "8#10#12#14#18"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmDBEditOpt_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' The options are read into the controls once per showing.
        If mblnActivated Then Exit Sub
        mblnActivated = True
        OptionsSet()
    End Sub

    Private Sub OptionsSet()
        With gWinOpt
            SetChk(chkShowImmediately, .mblnEditShowImmediately)
            SetChk(chkViewRefreshPerm, .mblnEditViewRefreshPerm)
            SetChk(chkTransferCatEntries, .mblnEditTransferCatEntries)
            SetChk(chkDelEmptyEntries, .mblnEditDelEmptyEntries)
            SetChk(chkAdjustPhrYPos, .mblnEditAdjustPhrYPos)
            SetChk(chkViewWithRigWro, .mblnEditViewWithRigWro)
            SetChk(chkViewWithInf, .mblnEditViewWithInf)
            SetChk(chkViewWithPuz, .mblnEditViewWithPuz)
            SetChk(chkViewWithMed, .mblnEditViewWithMed)
            SetChk(chkViewWithIPA, .mblnEditViewWithIPA)
            CboFill(cboDbgFontSize, mstrDBG_FONT_SIZES, MinMaxInt(.mshoEditDbgFontSize, 0, 4))
            txtExpMin.Text = CultStr(.msngEditExpMin)
            txtExpMax.Text = CultStr(.msngEditExpMax)
        End With
    End Sub

    Private Sub OptionsGet()
        Dim sngMin, sngMax As Single

        With gWinOpt
            .mblnEditShowImmediately = BlnOfChk(chkShowImmediately)
            .mblnEditViewRefreshPerm = BlnOfChk(chkViewRefreshPerm)
            .mblnEditTransferCatEntries = BlnOfChk(chkTransferCatEntries)
            .mblnEditDelEmptyEntries = BlnOfChk(chkDelEmptyEntries)
            .mblnEditAdjustPhrYPos = BlnOfChk(chkAdjustPhrYPos)
            .mblnEditViewWithRigWro = BlnOfChk(chkViewWithRigWro)
            .mblnEditViewWithInf = BlnOfChk(chkViewWithInf)
            .mblnEditViewWithPuz = BlnOfChk(chkViewWithPuz)
            .mblnEditViewWithMed = BlnOfChk(chkViewWithMed)
            .mblnEditViewWithIPA = BlnOfChk(chkViewWithIPA)
            If cboDbgFontSize.SelectedIndex >= 0 Then .mshoEditDbgFontSize = CShort(cboDbgFontSize.SelectedIndex)
            ' The preview sizes are kept in order; a size that is no number keeps its old value.
            sngMin = CultSng(txtExpMin.Text, .msngEditExpMin)
            sngMax = CultSng(txtExpMax.Text, .msngEditExpMax)
            If sngMin > 0 And sngMax >= sngMin Then
                .msngEditExpMin = sngMin
                .msngEditExpMax = sngMax
            End If
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        OptionsGet()
        DialogResult = DialogResult.OK
        FormHide(Me, genuForm.DBEditOpt, mblnActivated)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        FormHide(Me, genuForm.DBEditOpt, mblnActivated)
    End Sub

    Private Sub frmDBEditOpt_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closed by the user, the dialog ends as Cancel (a dialog is hidden, not disposed); the
        ' next showing sets it up again.
        If UserIsClosing(Me, e) Then mblnActivated = False
    End Sub

End Class
