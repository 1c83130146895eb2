<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTutProgress
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents picBox As System.Windows.Forms.PictureBox
    Public WithEvents lblBoxes As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picBox = New System.Windows.Forms.PictureBox()
        Me.lblBoxes = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.picBox.Name = "picBox"
        Me.picBox.Location = New System.Drawing.Point(12, 12)
        Me.picBox.Size = New System.Drawing.Size(420, 240)
        Me.picBox.BackColor = System.Drawing.SystemColors.Window
        Me.lblBoxes.Name = "lblBoxes"
        Me.lblBoxes.Location = New System.Drawing.Point(12, 260)
        Me.lblBoxes.Size = New System.Drawing.Size(420, 60)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Location = New System.Drawing.Point(342, 330)
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.Text = "&OK§§"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 368)
        Me.Controls.Add(Me.picBox)
        Me.Controls.Add(Me.lblBoxes)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTutProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fortschritt des Tutoriums§§"
        Me.ResumeLayout(False)
    End Sub
End Class
