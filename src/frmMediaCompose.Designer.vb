<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmMediaCompose
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents lblSource As System.Windows.Forms.Label
    Public WithEvents cboSource As System.Windows.Forms.ComboBox
    Public WithEvents lblBasePath As System.Windows.Forms.Label
    Public WithEvents txtBasePath As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowse As System.Windows.Forms.Button
    Public WithEvents lblLang As System.Windows.Forms.Label
    Public WithEvents cboLang As System.Windows.Forms.ComboBox
    Public WithEvents lblPart As System.Windows.Forms.Label
    Public WithEvents cboPart As System.Windows.Forms.ComboBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents dlgFolder As System.Windows.Forms.FolderBrowserDialog

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.cboSource = New System.Windows.Forms.ComboBox()
        Me.lblBasePath = New System.Windows.Forms.Label()
        Me.txtBasePath = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblLang = New System.Windows.Forms.Label()
        Me.cboLang = New System.Windows.Forms.ComboBox()
        Me.lblPart = New System.Windows.Forms.Label()
        Me.cboPart = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Location = New System.Drawing.Point(8, 12)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Text = "&Quelle:"
        '
        'cboSource
        '
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.Location = New System.Drawing.Point(112, 8)
        Me.cboSource.Name = "cboSource"
        Me.cboSource.Size = New System.Drawing.Size(200, 21)
        Me.cboSource.TabIndex = 0
        '
        'lblBasePath
        '
        Me.lblBasePath.AutoSize = True
        Me.lblBasePath.Location = New System.Drawing.Point(8, 40)
        Me.lblBasePath.Name = "lblBasePath"
        Me.lblBasePath.Text = "&Datenbank:"
        '
        'txtBasePath
        '
        Me.txtBasePath.Location = New System.Drawing.Point(112, 36)
        Me.txtBasePath.Name = "txtBasePath"
        Me.txtBasePath.Size = New System.Drawing.Size(200, 20)
        Me.txtBasePath.TabIndex = 1
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(318, 35)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(30, 22)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "..."
        '
        'lblLang
        '
        Me.lblLang.AutoSize = True
        Me.lblLang.Location = New System.Drawing.Point(8, 68)
        Me.lblLang.Name = "lblLang"
        Me.lblLang.Text = "&Sprache:"
        '
        'cboLang
        '
        Me.cboLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLang.Location = New System.Drawing.Point(112, 64)
        Me.cboLang.Name = "cboLang"
        Me.cboLang.Size = New System.Drawing.Size(200, 21)
        Me.cboLang.TabIndex = 3
        '
        'lblPart
        '
        Me.lblPart.AutoSize = True
        Me.lblPart.Location = New System.Drawing.Point(8, 96)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Text = "&Für:"
        '
        'cboPart
        '
        Me.cboPart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPart.Location = New System.Drawing.Point(112, 92)
        Me.cboPart.Name = "cboPart"
        Me.cboPart.Size = New System.Drawing.Size(200, 21)
        Me.cboPart.TabIndex = 4
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(8, 124)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(340, 32)
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(140, 164)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(100, 26)
        Me.cmdStart.TabIndex = 5
        Me.cmdStart.Text = "&Start"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(248, 164)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 26)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Schließen"
        '
        'frmMediaCompose
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(356, 198)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.cboSource)
        Me.Controls.Add(Me.lblBasePath)
        Me.Controls.Add(Me.txtBasePath)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.lblLang)
        Me.Controls.Add(Me.cboLang)
        Me.Controls.Add(Me.lblPart)
        Me.Controls.Add(Me.cboPart)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMediaCompose"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ton aus einer Datenbank zuordnen"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
