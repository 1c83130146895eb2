<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutputFrame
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
    Public WithEvents panSelection As System.Windows.Forms.Panel
    Public WithEvents lblSelection As System.Windows.Forms.Label
    Public WithEvents panCmd As System.Windows.Forms.Panel
    Public WithEvents lblSettingsDescription As System.Windows.Forms.Label
    Public WithEvents txtSettingsDescription As System.Windows.Forms.TextBox
    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdBack As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panSelection = New System.Windows.Forms.Panel()
        Me.lblSelection = New System.Windows.Forms.Label()
        Me.panCmd = New System.Windows.Forms.Panel()
        Me.lblSettingsDescription = New System.Windows.Forms.Label()
        Me.txtSettingsDescription = New System.Windows.Forms.TextBox()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.panSelection.SuspendLayout()
        Me.panCmd.SuspendLayout()
        Me.SuspendLayout()
        '
        'panSelection
        '
        Me.panSelection.Controls.Add(Me.lblSelection)
        Me.panSelection.Dock = System.Windows.Forms.DockStyle.Top
        Me.panSelection.Name = "panSelection"
        Me.panSelection.Size = New System.Drawing.Size(760, 24)
        '
        'lblSelection
        '
        Me.lblSelection.AutoSize = True
        Me.lblSelection.Location = New System.Drawing.Point(8, 5)
        Me.lblSelection.Name = "lblSelection"
        '
        'panCmd
        '
        Me.panCmd.Controls.Add(Me.lblSettingsDescription)
        Me.panCmd.Controls.Add(Me.txtSettingsDescription)
        Me.panCmd.Controls.Add(Me.cmdPreview)
        Me.panCmd.Controls.Add(Me.cmdStart)
        Me.panCmd.Controls.Add(Me.cmdBack)
        Me.panCmd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panCmd.Name = "panCmd"
        Me.panCmd.Size = New System.Drawing.Size(760, 40)
        '
        'lblSettingsDescription
        '
        Me.lblSettingsDescription.AutoSize = True
        Me.lblSettingsDescription.Location = New System.Drawing.Point(8, 12)
        Me.lblSettingsDescription.Name = "lblSettingsDescription"
        Me.lblSettingsDescription.Text = "Beschreibung:§§"
        '
        'txtSettingsDescription
        '
        Me.txtSettingsDescription.Location = New System.Drawing.Point(96, 9)
        Me.txtSettingsDescription.Name = "txtSettingsDescription"
        Me.txtSettingsDescription.Size = New System.Drawing.Size(260, 20)
        '
        'cmdPreview
        '
        Me.cmdPreview.Location = New System.Drawing.Point(372, 7)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(120, 25)
        Me.cmdPreview.Text = "&Vorschau§§"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(500, 7)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(120, 25)
        Me.cmdStart.Text = "&Start§§"
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(628, 7)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(120, 25)
        Me.cmdBack.Text = "&Zurück§§"
        '
        'frmOutputFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.panCmd)
        Me.Controls.Add(Me.panSelection)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmOutputFrame"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ausgabe§§"
        Me.panSelection.ResumeLayout(False)
        Me.panSelection.PerformLayout()
        Me.panCmd.ResumeLayout(False)
        Me.panCmd.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
End Class
