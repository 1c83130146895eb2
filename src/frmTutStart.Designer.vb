<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTutStart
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
    Public WithEvents lblCount As System.Windows.Forms.Label
    Public WithEvents optEndDate As System.Windows.Forms.RadioButton
    Public WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Public WithEvents optVocsPerDay As System.Windows.Forms.RadioButton
    Public WithEvents txtVocsPerDay As System.Windows.Forms.NumericUpDown
    Public WithEvents optLeitner As System.Windows.Forms.RadioButton
    Public WithEvents lblSys As System.Windows.Forms.Label
    Public WithEvents cboSys As System.Windows.Forms.ComboBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCount = New System.Windows.Forms.Label()
        Me.optEndDate = New System.Windows.Forms.RadioButton()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.optVocsPerDay = New System.Windows.Forms.RadioButton()
        Me.txtVocsPerDay = New System.Windows.Forms.NumericUpDown()
        Me.optLeitner = New System.Windows.Forms.RadioButton()
        Me.lblSys = New System.Windows.Forms.Label()
        Me.cboSys = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.txtVocsPerDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblCount.Location = New System.Drawing.Point(12, 12)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(380, 18)
        Me.optEndDate.Location = New System.Drawing.Point(12, 40)
        Me.optEndDate.Name = "optEndDate"
        Me.optEndDate.Size = New System.Drawing.Size(200, 20)
        Me.optEndDate.Text = "Alle Vokabeln lernen bis zum:§§"
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpEnd.Location = New System.Drawing.Point(220, 40)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(120, 20)
        Me.optVocsPerDay.Location = New System.Drawing.Point(12, 70)
        Me.optVocsPerDay.Name = "optVocsPerDay"
        Me.optVocsPerDay.Size = New System.Drawing.Size(200, 20)
        Me.optVocsPerDay.Text = "Neue Vokabeln pro Tag:§§"
        Me.txtVocsPerDay.Location = New System.Drawing.Point(220, 70)
        Me.txtVocsPerDay.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtVocsPerDay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtVocsPerDay.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtVocsPerDay.Name = "txtVocsPerDay"
        Me.txtVocsPerDay.Size = New System.Drawing.Size(70, 20)
        Me.optLeitner.Location = New System.Drawing.Point(12, 100)
        Me.optLeitner.Name = "optLeitner"
        Me.optLeitner.Size = New System.Drawing.Size(380, 20)
        Me.optLeitner.Text = "Lernkartei: Anzahl neuer und zu wiederholender Vokabeln selbst wählen§§"
        Me.lblSys.Location = New System.Drawing.Point(12, 134)
        Me.lblSys.Name = "lblSys"
        Me.lblSys.Size = New System.Drawing.Size(200, 18)
        Me.lblSys.Text = "Tutorsystem:§§"
        Me.cboSys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSys.Location = New System.Drawing.Point(220, 130)
        Me.cboSys.Name = "cboSys"
        Me.cboSys.Size = New System.Drawing.Size(170, 21)
        Me.cmdOK.Location = New System.Drawing.Point(200, 170)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.Text = "&OK§§"
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(300, 170)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 25)
        Me.cmdCancel.Text = "&Abbrechen§§"
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 208)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.optEndDate)
        Me.Controls.Add(Me.dtpEnd)
        Me.Controls.Add(Me.optVocsPerDay)
        Me.Controls.Add(Me.txtVocsPerDay)
        Me.Controls.Add(Me.optLeitner)
        Me.Controls.Add(Me.lblSys)
        Me.Controls.Add(Me.cboSys)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTutStart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tutorium§§"
        CType(Me.txtVocsPerDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
