''' <summary>
''' The options of the chapter selection (gWinOpt.mblnFilt..., mintFiltFurtherFilter,
''' mshoFiltDirStyleSizeAdd); frmFilter applies them with ExecOptions.
''' </summary>
Friend Class frmFilterOpt

    ''' <summary>
    ''' Set on the first activation of a showing, so the controls are filled from gWinOpt only once
    ''' and are then passed to FormHide when the form hides.
    ''' </summary>
    Private mblnActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.FilterOpt, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
        CboFill(cboFurtherFilter, Ty("Auswahllisten#Von-bis-Felder§§"), 0)
    End Sub

    Private Sub frmFilterOpt_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Activated fires again each time the form regains focus, and without this guard the
        ' user's unsaved changes in the controls would be overwritten from gWinOpt.
        If mblnActivated Then Exit Sub
        mblnActivated = True
        MousePointerDefault()
        With gWinOpt
            chkShowId.Checked = .mblnFiltShowId
            chkStatsLeft.Checked = .mblnFiltStatsLeft
            chkChapUnderline.Checked = .mblnFiltChapUnderline
            ' A stored index outside 0..1, for example 5, is clamped to 1 before it is selected.
            SetCbo(cboFurtherFilter, MinMaxInt(.mintFiltFurtherFilter, 0, 1))
            ' Clamped to the control's own range, since a NumericUpDown throws when Value is set
            ' outside Minimum..Maximum.
            nudSizeAdd.Value = MinMaxInt(.mshoFiltDirStyleSizeAdd, CInt(nudSizeAdd.Minimum), CInt(nudSizeAdd.Maximum))
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        With gWinOpt
            .mblnFiltShowId = chkShowId.Checked
            .mblnFiltStatsLeft = chkStatsLeft.Checked
            .mblnFiltChapUnderline = chkChapUnderline.Checked
            .mintFiltFurtherFilter = cboFurtherFilter.SelectedIndex
            .mshoFiltDirStyleSizeAdd = CShort(nudSizeAdd.Value)
        End With
        FormHide(Me, modForms.genuForm.FilterOpt, mblnActivated)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        ' Cancel writes nothing back, so gWinOpt keeps its previous values.
        FormHide(Me, modForms.genuForm.FilterOpt, mblnActivated)
    End Sub

End Class
