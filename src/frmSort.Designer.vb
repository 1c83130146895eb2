<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSort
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
    Public WithEvents lblSort_1 As System.Windows.Forms.Label
    Public WithEvents lblSort_2 As System.Windows.Forms.Label
    Public WithEvents lblSort_3 As System.Windows.Forms.Label
    Public WithEvents cboSort_1 As System.Windows.Forms.ComboBox
    Public WithEvents cboSort_2 As System.Windows.Forms.ComboBox
    Public WithEvents cboSort_3 As System.Windows.Forms.ComboBox
    Public WithEvents chkDesc_1 As System.Windows.Forms.CheckBox
    Public WithEvents chkDesc_2 As System.Windows.Forms.CheckBox
    Public WithEvents chkDesc_3 As System.Windows.Forms.CheckBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSort_1 = New System.Windows.Forms.Label
        Me.lblSort_2 = New System.Windows.Forms.Label
        Me.lblSort_3 = New System.Windows.Forms.Label
        Me.cboSort_1 = New System.Windows.Forms.ComboBox
        Me.cboSort_2 = New System.Windows.Forms.ComboBox
        Me.cboSort_3 = New System.Windows.Forms.ComboBox
        Me.chkDesc_1 = New System.Windows.Forms.CheckBox
        Me.chkDesc_2 = New System.Windows.Forms.CheckBox
        Me.chkDesc_3 = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSort_1
        '
        Me.lblSort_1.Location = New System.Drawing.Point(12, 15)
        Me.lblSort_1.Name = "lblSort_1"
        Me.lblSort_1.Size = New System.Drawing.Size(110, 18)
        Me.lblSort_1.Text = "Sortieren nach"
        '
        'lblSort_2
        '
        Me.lblSort_2.Location = New System.Drawing.Point(12, 45)
        Me.lblSort_2.Name = "lblSort_2"
        Me.lblSort_2.Size = New System.Drawing.Size(110, 18)
        Me.lblSort_2.Text = "dann nach"
        '
        'lblSort_3
        '
        Me.lblSort_3.Location = New System.Drawing.Point(12, 75)
        Me.lblSort_3.Name = "lblSort_3"
        Me.lblSort_3.Size = New System.Drawing.Size(110, 18)
        Me.lblSort_3.Text = "dann nach"
        '
        'cboSort_1
        '
        Me.cboSort_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSort_1.Location = New System.Drawing.Point(126, 12)
        Me.cboSort_1.Name = "cboSort_1"
        Me.cboSort_1.Size = New System.Drawing.Size(220, 21)
        Me.cboSort_1.TabIndex = 0
        '
        'cboSort_2
        '
        Me.cboSort_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSort_2.Location = New System.Drawing.Point(126, 42)
        Me.cboSort_2.Name = "cboSort_2"
        Me.cboSort_2.Size = New System.Drawing.Size(220, 21)
        Me.cboSort_2.TabIndex = 2
        '
        'cboSort_3
        '
        Me.cboSort_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSort_3.Location = New System.Drawing.Point(126, 72)
        Me.cboSort_3.Name = "cboSort_3"
        Me.cboSort_3.Size = New System.Drawing.Size(220, 21)
        Me.cboSort_3.TabIndex = 4
        '
        'chkDesc_1
        '
        Me.chkDesc_1.Location = New System.Drawing.Point(356, 13)
        Me.chkDesc_1.Name = "chkDesc_1"
        Me.chkDesc_1.Size = New System.Drawing.Size(100, 20)
        Me.chkDesc_1.TabIndex = 1
        Me.chkDesc_1.Text = "absteigend"
        '
        'chkDesc_2
        '
        Me.chkDesc_2.Location = New System.Drawing.Point(356, 43)
        Me.chkDesc_2.Name = "chkDesc_2"
        Me.chkDesc_2.Size = New System.Drawing.Size(100, 20)
        Me.chkDesc_2.TabIndex = 3
        Me.chkDesc_2.Text = "absteigend"
        '
        'chkDesc_3
        '
        Me.chkDesc_3.Location = New System.Drawing.Point(356, 73)
        Me.chkDesc_3.Name = "chkDesc_3"
        Me.chkDesc_3.Size = New System.Drawing.Size(100, 20)
        Me.chkDesc_3.TabIndex = 5
        Me.chkDesc_3.Text = "absteigend"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(276, 110)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(367, 110)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmSort
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(464, 147)
        Me.Controls.Add(Me.lblSort_1)
        Me.Controls.Add(Me.lblSort_2)
        Me.Controls.Add(Me.lblSort_3)
        Me.Controls.Add(Me.cboSort_1)
        Me.Controls.Add(Me.cboSort_2)
        Me.Controls.Add(Me.cboSort_3)
        Me.Controls.Add(Me.chkDesc_1)
        Me.Controls.Add(Me.chkDesc_2)
        Me.Controls.Add(Me.chkDesc_3)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSort"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sortierung"
        Me.ResumeLayout(False)
    End Sub

End Class
