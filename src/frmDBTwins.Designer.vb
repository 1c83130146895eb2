<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDBTwins
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents chkBothLangs As System.Windows.Forms.CheckBox
    Public WithEvents cmdSearch As System.Windows.Forms.Button
    Public WithEvents lvwTwins As System.Windows.Forms.ListView
    Public WithEvents lblCount As System.Windows.Forms.Label
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkBothLangs = New System.Windows.Forms.CheckBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.lvwTwins = New System.Windows.Forms.ListView
        Me.lblCount = New System.Windows.Forms.Label
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkBothLangs
        '
        Me.chkBothLangs.Location = New System.Drawing.Point(12, 9)
        Me.chkBothLangs.Name = "chkBothLangs"
        Me.chkBothLangs.Size = New System.Drawing.Size(400, 20)
        Me.chkBothLangs.TabIndex = 0
        Me.chkBothLangs.Text = "Nur Einträge, die in beiden Sprachen übereinstimmen"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(447, 7)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(85, 25)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "Suchen"
        '
        'lvwTwins
        '
        Me.lvwTwins.Location = New System.Drawing.Point(12, 38)
        Me.lvwTwins.Name = "lvwTwins"
        Me.lvwTwins.Size = New System.Drawing.Size(520, 320)
        Me.lvwTwins.TabIndex = 2
        Me.lvwTwins.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwTwins.FullRowSelect = True
        Me.lvwTwins.HideSelection = False
        Me.lvwTwins.MultiSelect = False
        Me.lvwTwins.View = System.Windows.Forms.View.Details
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(12, 366)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(300, 18)
        Me.lblCount.TabIndex = 3
        Me.lblCount.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.lblCount.Text = ""
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(356, 380)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(85, 25)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Text = "Löschen"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(447, 380)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Text = "Schließen"
        '
        'frmDBTwins
        '
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(544, 417)
        Me.Controls.Add(Me.chkBothLangs)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.lvwTwins)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBTwins"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Doppelte Einträge"
        Me.ResumeLayout(False)
    End Sub

End Class
