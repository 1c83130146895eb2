<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPreview
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents panTools As System.Windows.Forms.Panel
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents picPage As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panTools = New System.Windows.Forms.Panel()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.picPage = New System.Windows.Forms.PictureBox()
        Me.panTools.SuspendLayout()
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panTools
        '
        Me.panTools.Controls.Add(Me.cmdPrev)
        Me.panTools.Controls.Add(Me.cmdNext)
        Me.panTools.Controls.Add(Me.lblPage)
        Me.panTools.Controls.Add(Me.cmdClose)
        Me.panTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTools.Name = "panTools"
        Me.panTools.Size = New System.Drawing.Size(600, 34)
        '
        'cmdPrev
        '
        Me.cmdPrev.Location = New System.Drawing.Point(6, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(40, 24)
        Me.cmdPrev.TabIndex = 0
        Me.cmdPrev.Text = "<"
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(50, 5)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(40, 24)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = ">"
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(100, 9)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(300, 20)
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(510, 5)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(84, 24)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Schließen"
        '
        'picPage
        '
        Me.picPage.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.picPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPage.Name = "picPage"
        Me.picPage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'frmPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(600, 700)
        Me.Controls.Add(Me.picPage)
        Me.Controls.Add(Me.panTools)
        Me.KeyPreview = True
        Me.Name = "frmPreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vorschau"
        Me.panTools.ResumeLayout(False)
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
