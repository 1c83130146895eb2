''' <summary>
''' The display and planning options of the tutorial unit (gWinOpt.mblnTuUn..., mintTuUn...).
''' </summary>
Friend Class frmTutUnitOpt

    Private mblnActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.TutUnitOpt, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
        ' CboFill splits the text at each "#", so the order of the items gives the index stored in
        ' mintTuUnChapDirOpen, 0 to 4.
        CboFill(cboChapDirOpen, Ty("Alle geschlossen#1 Ebene geöffnet#2 Ebenen geöffnet#Alle geöffnet#Nur Kapitel der Lektion geöffnet§§"), 0)
        ' Likewise the three items give mintTuUnSuggestTutUnitSize, 0 to 2.
        CboFill(cboSuggest, Ty("Heute fällige Vokabeln#Gewohnte Größe#Bis morgen fällige Vokabeln§§"), 0)
    End Sub

    Private Sub frmTutUnitOpt_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Activated runs on every focus return; the flag, reset by FormHide, loads the options
        ' once per showing, so edits are not overwritten when the user switches windows and back.
        If mblnActivated Then Exit Sub
        mblnActivated = True
        MousePointerDefault()
        With gWinOpt
            chkShowTutSys.Checked = .mblnTuUnShowTutSys
            chkShowChapDir.Checked = .mblnTuUnShowChapDir
            chkShowStatus.Checked = .mblnTuUnShowStatus
            chkShowRemarks.Checked = .mblnTuUnShowRemarks
            chkGroupByTutBox.Checked = .mblnTuUnGroupByTutBox
            chkGroupByChapters.Checked = .mblnTuUnGroupByChapters
            ' A stored index is held within the items' range before SetCbo, which would otherwise
            ' select no item.
            SetCbo(cboChapDirOpen, MinMaxInt(.mintTuUnChapDirOpen, 0, 4))
            SetCbo(cboSuggest, MinMaxInt(.mintTuUnSuggestTutUnitSize, 0, 2))
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' The options are written only on OK; Cancel hides the form and leaves gWinOpt unchanged.
        With gWinOpt
            .mblnTuUnShowTutSys = chkShowTutSys.Checked
            .mblnTuUnShowChapDir = chkShowChapDir.Checked
            .mblnTuUnShowStatus = chkShowStatus.Checked
            .mblnTuUnShowRemarks = chkShowRemarks.Checked
            .mblnTuUnGroupByTutBox = chkGroupByTutBox.Checked
            .mblnTuUnGroupByChapters = chkGroupByChapters.Checked
            .mintTuUnChapDirOpen = cboChapDirOpen.SelectedIndex
            .mintTuUnSuggestTutUnitSize = cboSuggest.SelectedIndex
        End With
        FormHide(Me, modForms.genuForm.TutUnitOpt, mblnActivated)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        FormHide(Me, modForms.genuForm.TutUnitOpt, mblnActivated)
    End Sub

End Class
