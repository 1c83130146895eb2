<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmOutSimple
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents chkWrd As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhr As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdd As System.Windows.Forms.CheckBox
    Friend WithEvents chkPho As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.chkWrd = New System.Windows.Forms.CheckBox()
        Me.chkPhr = New System.Windows.Forms.CheckBox()
        Me.chkAdd = New System.Windows.Forms.CheckBox()
        Me.chkPho = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 9)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(260, 20)
        Me.lblInfo.Text = "Auf dem Kärtchen ausgeben:"
        '
        'chkWrd
        '
        Me.chkWrd.Location = New System.Drawing.Point(20, 34)
        Me.chkWrd.Name = "chkWrd"
        Me.chkWrd.Size = New System.Drawing.Size(250, 20)
        Me.chkWrd.TabIndex = 0
        Me.chkWrd.Text = "&Stichwörter"
        '
        'chkPhr
        '
        Me.chkPhr.Location = New System.Drawing.Point(20, 58)
        Me.chkPhr.Name = "chkPhr"
        Me.chkPhr.Size = New System.Drawing.Size(250, 20)
        Me.chkPhr.TabIndex = 1
        Me.chkPhr.Text = "S&ätze"
        '
        'chkAdd
        '
        Me.chkAdd.Location = New System.Drawing.Point(20, 82)
        Me.chkAdd.Name = "chkAdd"
        Me.chkAdd.Size = New System.Drawing.Size(250, 20)
        Me.chkAdd.TabIndex = 2
        Me.chkAdd.Text = "&Zusätze (Synonyme, Hinweise)"
        '
        'chkPho
        '
        Me.chkPho.Location = New System.Drawing.Point(20, 106)
        Me.chkPho.Name = "chkPho"
        Me.chkPho.Size = New System.Drawing.Size(250, 20)
        Me.chkPho.TabIndex = 3
        Me.chkPho.Text = "&Lautschrift"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(104, 140)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 25)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(192, 140)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmOutSimple
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 177)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.chkWrd)
        Me.Controls.Add(Me.chkPhr)
        Me.Controls.Add(Me.chkAdd)
        Me.Controls.Add(Me.chkPho)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOutSimple"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Format des Kärtchens"
        Me.ResumeLayout(False)
    End Sub

End Class
