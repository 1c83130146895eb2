<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmStyle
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
    Public WithEvents lblStyles As System.Windows.Forms.Label
    Public WithEvents lstStyles As System.Windows.Forms.ListBox
    Public WithEvents lblStyleName As System.Windows.Forms.Label
    Public WithEvents txtStyleName As System.Windows.Forms.TextBox
    Public WithEvents lblShortcut As System.Windows.Forms.Label
    Public WithEvents txtShortcut As System.Windows.Forms.TextBox
    Public WithEvents lblFont As System.Windows.Forms.Label
    Public WithEvents cboFont As System.Windows.Forms.ComboBox
    Public WithEvents lblSize As System.Windows.Forms.Label
    Public WithEvents txtSize As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStyles = New System.Windows.Forms.Label
        Me.lstStyles = New System.Windows.Forms.ListBox
        Me.lblStyleName = New System.Windows.Forms.Label
        Me.txtStyleName = New System.Windows.Forms.TextBox
        Me.lblShortcut = New System.Windows.Forms.Label
        Me.txtShortcut = New System.Windows.Forms.TextBox
        Me.lblFont = New System.Windows.Forms.Label
        Me.cboFont = New System.Windows.Forms.ComboBox
        Me.lblSize = New System.Windows.Forms.Label
        Me.txtSize = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblStyles
        '
        Me.lblStyles.Location = New System.Drawing.Point(12, 9)
        Me.lblStyles.Name = "lblStyles"
        Me.lblStyles.Size = New System.Drawing.Size(300, 18)
        Me.lblStyles.TabIndex = 0
        Me.lblStyles.Text = "Stile:"
        '
        'lstStyles
        '
        Me.lstStyles.Location = New System.Drawing.Point(12, 30)
        Me.lstStyles.Name = "lstStyles"
        Me.lstStyles.Size = New System.Drawing.Size(250, 200)
        Me.lstStyles.TabIndex = 1
        '
        'lblStyleName
        '
        Me.lblStyleName.Location = New System.Drawing.Point(272, 30)
        Me.lblStyleName.Name = "lblStyleName"
        Me.lblStyleName.Size = New System.Drawing.Size(80, 18)
        Me.lblStyleName.TabIndex = 2
        Me.lblStyleName.Text = "Name:"
        '
        'txtStyleName
        '
        Me.txtStyleName.Location = New System.Drawing.Point(355, 27)
        Me.txtStyleName.Name = "txtStyleName"
        Me.txtStyleName.Size = New System.Drawing.Size(160, 20)
        Me.txtStyleName.TabIndex = 3
        '
        'lblShortcut
        '
        Me.lblShortcut.Location = New System.Drawing.Point(272, 58)
        Me.lblShortcut.Name = "lblShortcut"
        Me.lblShortcut.Size = New System.Drawing.Size(80, 18)
        Me.lblShortcut.TabIndex = 4
        Me.lblShortcut.Text = "Kürzel:"
        '
        'txtShortcut
        '
        Me.txtShortcut.Location = New System.Drawing.Point(355, 55)
        Me.txtShortcut.Name = "txtShortcut"
        Me.txtShortcut.Size = New System.Drawing.Size(60, 20)
        Me.txtShortcut.TabIndex = 5
        '
        'lblFont
        '
        Me.lblFont.Location = New System.Drawing.Point(272, 86)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(80, 18)
        Me.lblFont.TabIndex = 6
        Me.lblFont.Text = "Schriftart:"
        '
        'cboFont
        '
        Me.cboFont.Location = New System.Drawing.Point(355, 83)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(160, 21)
        Me.cboFont.TabIndex = 7
        '
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(272, 114)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(80, 18)
        Me.lblSize.TabIndex = 8
        Me.lblSize.Text = "Größe:"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(355, 111)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(60, 20)
        Me.txtSize.TabIndex = 9
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(339, 240)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(430, 240)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmStyle
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(527, 277)
        Me.Controls.Add(Me.lblStyles)
        Me.Controls.Add(Me.lstStyles)
        Me.Controls.Add(Me.lblStyleName)
        Me.Controls.Add(Me.txtStyleName)
        Me.Controls.Add(Me.lblShortcut)
        Me.Controls.Add(Me.txtShortcut)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.cboFont)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.txtSize)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStyle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stile bearbeiten"
        Me.ResumeLayout(False)
    End Sub

End Class
