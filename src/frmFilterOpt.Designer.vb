<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilterOpt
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
    Public WithEvents chkShowId As System.Windows.Forms.CheckBox
    Public WithEvents chkStatsLeft As System.Windows.Forms.CheckBox
    Public WithEvents chkChapUnderline As System.Windows.Forms.CheckBox
    Public WithEvents lblFurtherFilter As System.Windows.Forms.Label
    Public WithEvents cboFurtherFilter As System.Windows.Forms.ComboBox
    Public WithEvents lblSizeAdd As System.Windows.Forms.Label
    Public WithEvents nudSizeAdd As System.Windows.Forms.NumericUpDown
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkShowId = New System.Windows.Forms.CheckBox()
        Me.chkStatsLeft = New System.Windows.Forms.CheckBox()
        Me.chkChapUnderline = New System.Windows.Forms.CheckBox()
        Me.lblFurtherFilter = New System.Windows.Forms.Label()
        Me.cboFurtherFilter = New System.Windows.Forms.ComboBox()
        Me.lblSizeAdd = New System.Windows.Forms.Label()
        Me.nudSizeAdd = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.chkShowId.Name = "chkShowId"
        Me.chkShowId.Location = New System.Drawing.Point(12, 12)
        Me.chkShowId.Size = New System.Drawing.Size(300, 20)
        Me.chkShowId.Text = "Vokabelnummern anzeigen§§"
        Me.chkStatsLeft.Name = "chkStatsLeft"
        Me.chkStatsLeft.Location = New System.Drawing.Point(12, 36)
        Me.chkStatsLeft.Size = New System.Drawing.Size(300, 20)
        Me.chkStatsLeft.Text = "Anzahl links anzeigen§§"
        Me.chkChapUnderline.Name = "chkChapUnderline"
        Me.chkChapUnderline.Location = New System.Drawing.Point(12, 60)
        Me.chkChapUnderline.Size = New System.Drawing.Size(300, 20)
        Me.chkChapUnderline.Text = "Kapitel unter der Maus unterstreichen§§"
        Me.lblFurtherFilter.Name = "lblFurtherFilter"
        Me.lblFurtherFilter.Location = New System.Drawing.Point(12, 90)
        Me.lblFurtherFilter.Size = New System.Drawing.Size(150, 18)
        Me.lblFurtherFilter.Text = "Weitere Filter:§§"
        Me.cboFurtherFilter.Name = "cboFurtherFilter"
        Me.cboFurtherFilter.Location = New System.Drawing.Point(170, 86)
        Me.cboFurtherFilter.Size = New System.Drawing.Size(200, 21)
        Me.cboFurtherFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lblSizeAdd.Name = "lblSizeAdd"
        Me.lblSizeAdd.Location = New System.Drawing.Point(12, 118)
        Me.lblSizeAdd.Size = New System.Drawing.Size(150, 18)
        Me.lblSizeAdd.Text = "Schriftgröße (Stufen):§§"
        Me.nudSizeAdd.Name = "nudSizeAdd"
        Me.nudSizeAdd.Location = New System.Drawing.Point(170, 114)
        Me.nudSizeAdd.Size = New System.Drawing.Size(60, 20)
        Me.nudSizeAdd.Minimum = -3D
        Me.nudSizeAdd.Maximum = 5D
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Location = New System.Drawing.Point(184, 150)
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.Text = "&OK§§"
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Location = New System.Drawing.Point(280, 150)
        Me.cmdCancel.Size = New System.Drawing.Size(90, 25)
        Me.cmdCancel.Text = "&Abbrechen§§"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 186)
        Me.Controls.Add(Me.chkShowId)
        Me.Controls.Add(Me.chkStatsLeft)
        Me.Controls.Add(Me.chkChapUnderline)
        Me.Controls.Add(Me.lblFurtherFilter)
        Me.Controls.Add(Me.cboFurtherFilter)
        Me.Controls.Add(Me.lblSizeAdd)
        Me.Controls.Add(Me.nudSizeAdd)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFilterOpt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen der Auswahl§§"
        Me.ResumeLayout(False)
    End Sub
End Class
