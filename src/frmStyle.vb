''' <summary>
''' Dialog to edit the text styles of the vocabulary file (or the user's own styles, if the user
''' has any): name, shortcut, font and size of each style.
''' </summary>
Partial Friend Class frmStyle
    Inherits System.Windows.Forms.Form

    ' The styles being edited and a copy that the controls change until OK
    Private mStys As clsSty
    Private mStysEdit As clsSty
    Private mintCurSty As Integer = -1
    Private mblnChanging As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the dialog for the user's styles (vblnUserStys) or else the styles of the file; OK
    ''' writes the changes into them.
    ''' </summary>
    Friend Sub CallShow(ByVal vStysCommon As clsSty, ByVal vStysUser As clsSty, ByVal vblnUserStys As Boolean)
        Dim intI As Integer

        mStys = IIf(vblnUserStys, vStysUser, vStysCommon)
        If mStys Is Nothing Then Exit Sub
        mStysEdit = mStys.Clone()

        mblnChanging = True
        cboFont.Items.Clear()
        For Each objFamily As FontFamily In FontFamily.Families
            cboFont.Items.Add(objFamily.Name)
        Next
        lstStyles.Items.Clear()
        For intI = 0 To mStysEdit.mintNSty - 1
            lstStyles.Items.Add(StyCaption(mStysEdit.mSty(intI)))
        Next intI
        mblnChanging = False
        mintCurSty = -1
        If lstStyles.Items.Count > 0 Then lstStyles.SelectedIndex = 0

        If ShowDialog() = DialogResult.OK Then
            ReadControls()
            For intI = 0 To MinInt(mStys.mintNSty, mStysEdit.mintNSty) - 1
                mStys.mSty(intI) = mStysEdit.mSty(intI)
            Next intI
            mStys.CalcBackwardsExists()
        End If
    End Sub

    Private Shared Function StyCaption(ByVal vStyle As clsSty.clsStyle) As String
        Return vStyle.mstrShortcut & " = " & vStyle.mstrStyleName
    End Function

    ' Shows the style vintSty in the boxes.
    Private Sub ShowSty(ByVal vintSty As Integer)
        mblnChanging = True
        With mStysEdit.mSty(vintSty)
            txtStyleName.Text = .mstrStyleName
            txtShortcut.Text = .mstrShortcut
            cboFont.Text = .mstrName
            txtSize.Text = CultStr(.msngSize)
        End With
        mblnChanging = False
        mintCurSty = vintSty
    End Sub

    ' Writes the boxes into the style shown; an invalid size keeps the old one.
    Private Sub ReadControls()
        Dim sngSize As Single

        If mintCurSty < 0 Then Exit Sub
        With mStysEdit.mSty(mintCurSty)
            .mstrStyleName = Trim(txtStyleName.Text)
            If Trim(txtShortcut.Text) <> "" Then .mstrShortcut = Strings.Left(Trim(txtShortcut.Text), 1)
            If Trim(cboFont.Text) <> "" Then .mstrName = Trim(cboFont.Text)
            sngSize = CultSng(txtSize.Text, .msngSize)
            If sngSize > 0 Then .msngSize = sngSize
        End With
        mblnChanging = True
        lstStyles.Items(mintCurSty) = StyCaption(mStysEdit.mSty(mintCurSty))
        mblnChanging = False
    End Sub

    Private Sub lstStyles_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstStyles.SelectedIndexChanged
        If mblnChanging Or lstStyles.SelectedIndex < 0 Then Exit Sub
        ReadControls()
        ShowSty(lstStyles.SelectedIndex)
    End Sub

    Private Sub txtShortcut_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtShortcut.Validating
        Dim intI As Integer

        ' A shortcut names its style in the entry texts ("[sty x]"), so two styles cannot share one.
        For intI = 0 To mStysEdit.mintNSty - 1
            If intI <> mintCurSty AndAlso mStysEdit.mSty(intI).mstrShortcut = Strings.Left(Trim(txtShortcut.Text), 1) Then
                MsgBox(Tx(Ty("Das Kürzel '~1' hat bereits der Stil '~2'.§§"), Trim(txtShortcut.Text), mStysEdit.mSty(intI).mstrStyleName), MsgBoxStyle.Exclamation)
                e.Cancel = True
                Exit Sub
            End If
        Next intI
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Setting the result ends the dialog (it is hidden, not closed).
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
