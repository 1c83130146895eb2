<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDBCat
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
    Public WithEvents lblTable As System.Windows.Forms.Label
    Public WithEvents cboTable As System.Windows.Forms.ComboBox
    Public WithEvents dgvCat As System.Windows.Forms.DataGridView
    Public WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTable = New System.Windows.Forms.Label
        Me.cboTable = New System.Windows.Forms.ComboBox
        Me.dgvCat = New System.Windows.Forms.DataGridView
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTable
        '
        Me.lblTable.Location = New System.Drawing.Point(12, 12)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(90, 18)
        Me.lblTable.TabIndex = 0
        Me.lblTable.Text = "Kategorie:"
        '
        'cboTable
        '
        Me.cboTable.Location = New System.Drawing.Point(105, 9)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(250, 21)
        Me.cboTable.TabIndex = 1
        Me.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'dgvCat
        '
        Me.dgvCat.Location = New System.Drawing.Point(12, 40)
        Me.dgvCat.Name = "dgvCat"
        Me.dgvCat.Size = New System.Drawing.Size(520, 330)
        Me.dgvCat.TabIndex = 2
        Me.dgvCat.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvCat.AllowUserToAddRows = True
        Me.dgvCat.AllowUserToDeleteRows = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(447, 380)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Text = "Schließen"
        '
        'frmDBCat
        '
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(544, 417)
        Me.Controls.Add(Me.lblTable)
        Me.Controls.Add(Me.cboTable)
        Me.Controls.Add(Me.dgvCat)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBCat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zusatzkategorien bearbeiten"
        Me.ResumeLayout(False)
    End Sub

End Class
