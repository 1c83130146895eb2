<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTutUnitOpt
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
    Public WithEvents chkShowTutSys As System.Windows.Forms.CheckBox
    Public WithEvents chkShowChapDir As System.Windows.Forms.CheckBox
    Public WithEvents chkShowStatus As System.Windows.Forms.CheckBox
    Public WithEvents chkShowRemarks As System.Windows.Forms.CheckBox
    Public WithEvents chkGroupByTutBox As System.Windows.Forms.CheckBox
    Public WithEvents chkGroupByChapters As System.Windows.Forms.CheckBox
    Public WithEvents lblChapDirOpen As System.Windows.Forms.Label
    Public WithEvents cboChapDirOpen As System.Windows.Forms.ComboBox
    Public WithEvents lblSuggest As System.Windows.Forms.Label
    Public WithEvents cboSuggest As System.Windows.Forms.ComboBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkShowTutSys = New System.Windows.Forms.CheckBox()
        Me.chkShowChapDir = New System.Windows.Forms.CheckBox()
        Me.chkShowStatus = New System.Windows.Forms.CheckBox()
        Me.chkShowRemarks = New System.Windows.Forms.CheckBox()
        Me.chkGroupByTutBox = New System.Windows.Forms.CheckBox()
        Me.chkGroupByChapters = New System.Windows.Forms.CheckBox()
        Me.lblChapDirOpen = New System.Windows.Forms.Label()
        Me.cboChapDirOpen = New System.Windows.Forms.ComboBox()
        Me.lblSuggest = New System.Windows.Forms.Label()
        Me.cboSuggest = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.chkShowTutSys.Name = "chkShowTutSys"
        Me.chkShowTutSys.Location = New System.Drawing.Point(12, 12)
        Me.chkShowTutSys.Size = New System.Drawing.Size(300, 20)
        Me.chkShowTutSys.Text = "Tutorsystem anzeigen§§"
        Me.chkShowChapDir.Name = "chkShowChapDir"
        Me.chkShowChapDir.Location = New System.Drawing.Point(12, 36)
        Me.chkShowChapDir.Size = New System.Drawing.Size(300, 20)
        Me.chkShowChapDir.Text = "Inhaltsverzeichnis anzeigen§§"
        Me.chkShowStatus.Name = "chkShowStatus"
        Me.chkShowStatus.Location = New System.Drawing.Point(12, 60)
        Me.chkShowStatus.Size = New System.Drawing.Size(300, 20)
        Me.chkShowStatus.Text = "Zeitleiste anzeigen§§"
        Me.chkShowRemarks.Name = "chkShowRemarks"
        Me.chkShowRemarks.Location = New System.Drawing.Point(12, 84)
        Me.chkShowRemarks.Size = New System.Drawing.Size(300, 20)
        Me.chkShowRemarks.Text = "Bemerkungen des Tutors anzeigen§§"
        Me.chkGroupByTutBox.Name = "chkGroupByTutBox"
        Me.chkGroupByTutBox.Location = New System.Drawing.Point(12, 108)
        Me.chkGroupByTutBox.Size = New System.Drawing.Size(300, 20)
        Me.chkGroupByTutBox.Text = "Nach Tutor-Fächern gliedern§§"
        Me.chkGroupByChapters.Name = "chkGroupByChapters"
        Me.chkGroupByChapters.Location = New System.Drawing.Point(12, 132)
        Me.chkGroupByChapters.Size = New System.Drawing.Size(300, 20)
        Me.chkGroupByChapters.Text = "Nach Kapiteln gliedern§§"
        Me.lblChapDirOpen.Name = "lblChapDirOpen"
        Me.lblChapDirOpen.Location = New System.Drawing.Point(12, 160)
        Me.lblChapDirOpen.Size = New System.Drawing.Size(150, 18)
        Me.lblChapDirOpen.Text = "Kapitel öffnen:§§"
        Me.cboChapDirOpen.Name = "cboChapDirOpen"
        Me.cboChapDirOpen.Location = New System.Drawing.Point(170, 156)
        Me.cboChapDirOpen.Size = New System.Drawing.Size(200, 21)
        Me.cboChapDirOpen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lblSuggest.Name = "lblSuggest"
        Me.lblSuggest.Location = New System.Drawing.Point(12, 188)
        Me.lblSuggest.Size = New System.Drawing.Size(150, 18)
        Me.lblSuggest.Text = "Vorschlag für die Größe:§§"
        Me.cboSuggest.Name = "cboSuggest"
        Me.cboSuggest.Location = New System.Drawing.Point(170, 184)
        Me.cboSuggest.Size = New System.Drawing.Size(200, 21)
        Me.cboSuggest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Location = New System.Drawing.Point(184, 220)
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.Text = "&OK§§"
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Location = New System.Drawing.Point(280, 220)
        Me.cmdCancel.Size = New System.Drawing.Size(90, 25)
        Me.cmdCancel.Text = "&Abbrechen§§"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 256)
        Me.Controls.Add(Me.chkShowTutSys)
        Me.Controls.Add(Me.chkShowChapDir)
        Me.Controls.Add(Me.chkShowStatus)
        Me.Controls.Add(Me.chkShowRemarks)
        Me.Controls.Add(Me.chkGroupByTutBox)
        Me.Controls.Add(Me.chkGroupByChapters)
        Me.Controls.Add(Me.lblChapDirOpen)
        Me.Controls.Add(Me.cboChapDirOpen)
        Me.Controls.Add(Me.lblSuggest)
        Me.Controls.Add(Me.cboSuggest)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTutUnitOpt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen der Tutoriums-Lektion§§"
        Me.ResumeLayout(False)
    End Sub
End Class
