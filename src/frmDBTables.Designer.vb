<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDBTables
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
    Public WithEvents lblTables As System.Windows.Forms.Label
    Public WithEvents lstTables As System.Windows.Forms.ListBox
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents lblNew As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents lblType As System.Windows.Forms.Label
    Public WithEvents cboType As System.Windows.Forms.ComboBox
    Public WithEvents cmdCreate As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTables = New System.Windows.Forms.Label
        Me.lstTables = New System.Windows.Forms.ListBox
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.lblNew = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblType = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.cmdCreate = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTables
        '
        Me.lblTables.Location = New System.Drawing.Point(12, 9)
        Me.lblTables.Name = "lblTables"
        Me.lblTables.Size = New System.Drawing.Size(300, 18)
        Me.lblTables.TabIndex = 0
        Me.lblTables.Text = "Zusatzkategorien dieser Vokabeldatei:"
        '
        'lstTables
        '
        Me.lstTables.Location = New System.Drawing.Point(12, 30)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.Size = New System.Drawing.Size(300, 160)
        Me.lstTables.TabIndex = 1
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(320, 30)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(110, 25)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.Text = "Löschen"
        '
        'lblNew
        '
        Me.lblNew.Location = New System.Drawing.Point(12, 200)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(300, 18)
        Me.lblNew.TabIndex = 3
        Me.lblNew.Text = "Neue Zusatzkategorie:"
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(12, 226)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(60, 18)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(80, 223)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(232, 20)
        Me.txtName.TabIndex = 5
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(12, 254)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(60, 18)
        Me.lblType.TabIndex = 6
        Me.lblType.Text = "Art:"
        '
        'cboType
        '
        Me.cboType.Location = New System.Drawing.Point(80, 251)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(232, 21)
        Me.cboType.TabIndex = 7
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cmdCreate
        '
        Me.cmdCreate.Location = New System.Drawing.Point(320, 223)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(110, 25)
        Me.cmdCreate.TabIndex = 8
        Me.cmdCreate.Text = "Erstellen"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(345, 290)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Text = "Schließen"
        '
        'frmDBTables
        '
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(442, 327)
        Me.Controls.Add(Me.lblTables)
        Me.Controls.Add(Me.lstTables)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.lblNew)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.cmdCreate)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBTables"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zusatzkategorien erstellen oder löschen"
        Me.ResumeLayout(False)
    End Sub

End Class
