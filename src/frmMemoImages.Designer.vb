<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMemoImages
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lstQ As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstA As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lstQ = New System.Windows.Forms.CheckedListBox()
        Me.lstA = New System.Windows.Forms.CheckedListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblQ
        '
        Me.lblQ.Location = New System.Drawing.Point(12, 9)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(180, 20)
        Me.lblQ.Text = "Bilder der Fragekarten:§§"
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(204, 9)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(180, 20)
        Me.lblA.Text = "Bilder der Antwortkarten:§§"
        '
        'lstQ
        '
        Me.lstQ.CheckOnClick = True
        Me.lstQ.IntegralHeight = False
        Me.lstQ.Location = New System.Drawing.Point(12, 32)
        Me.lstQ.Name = "lstQ"
        Me.lstQ.Size = New System.Drawing.Size(180, 200)
        Me.lstQ.TabIndex = 0
        '
        'lstA
        '
        Me.lstA.CheckOnClick = True
        Me.lstA.IntegralHeight = False
        Me.lstA.Location = New System.Drawing.Point(204, 32)
        Me.lstA.Name = "lstA"
        Me.lstA.Size = New System.Drawing.Size(180, 200)
        Me.lstA.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(178, 244)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 25)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK§§"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(284, 244)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 25)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Abbrechen§§"
        '
        'frmMemoImages
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 281)
        Me.Controls.Add(Me.lblQ)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.lstQ)
        Me.Controls.Add(Me.lstA)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemoImages"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Memo-Kartenbilder§§"
        Me.ResumeLayout(False)
    End Sub

End Class
