<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmMedia
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblEntry As System.Windows.Forms.Label
    Public WithEvents lblMedType As System.Windows.Forms.Label
    Public WithEvents cboMedType As System.Windows.Forms.ComboBox
    Public WithEvents lstMed As System.Windows.Forms.ListBox
    Public WithEvents cmdAdd As System.Windows.Forms.Button
    Public WithEvents cmdRecord As System.Windows.Forms.Button
    Public WithEvents cmdPlay As System.Windows.Forms.Button
    Public WithEvents cmdRemove As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents prgLevel As System.Windows.Forms.ProgressBar
    Public WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.lblMedType = New System.Windows.Forms.Label()
        Me.cboMedType = New System.Windows.Forms.ComboBox()
        Me.lstMed = New System.Windows.Forms.ListBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdRecord = New System.Windows.Forms.Button()
        Me.cmdPlay = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.prgLevel = New System.Windows.Forms.ProgressBar()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lblEntry
        '
        Me.lblEntry.AutoEllipsis = True
        Me.lblEntry.Location = New System.Drawing.Point(8, 8)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(384, 20)
        '
        'lblMedType
        '
        Me.lblMedType.AutoSize = True
        Me.lblMedType.Location = New System.Drawing.Point(8, 38)
        Me.lblMedType.Name = "lblMedType"
        Me.lblMedType.Text = "Media-&Typ:"
        '
        'cboMedType
        '
        Me.cboMedType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMedType.Location = New System.Drawing.Point(96, 34)
        Me.cboMedType.Name = "cboMedType"
        Me.cboMedType.Size = New System.Drawing.Size(160, 21)
        Me.cboMedType.TabIndex = 0
        '
        'lstMed
        '
        Me.lstMed.IntegralHeight = False
        Me.lstMed.Location = New System.Drawing.Point(8, 64)
        Me.lstMed.Name = "lstMed"
        Me.lstMed.Size = New System.Drawing.Size(248, 132)
        Me.lstMed.TabIndex = 1
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(264, 64)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(128, 24)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Datei &hinzufügen..."
        '
        'cmdRecord
        '
        Me.cmdRecord.Location = New System.Drawing.Point(264, 92)
        Me.cmdRecord.Name = "cmdRecord"
        Me.cmdRecord.Size = New System.Drawing.Size(128, 24)
        Me.cmdRecord.TabIndex = 3
        Me.cmdRecord.Text = "&Aufnehmen"
        '
        'cmdPlay
        '
        Me.cmdPlay.Location = New System.Drawing.Point(264, 120)
        Me.cmdPlay.Name = "cmdPlay"
        Me.cmdPlay.Size = New System.Drawing.Size(128, 24)
        Me.cmdPlay.TabIndex = 4
        Me.cmdPlay.Text = "Abs&pielen / Zeigen"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(264, 148)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(128, 24)
        Me.cmdRemove.TabIndex = 5
        Me.cmdRemove.Text = "&Entfernen"
        '
        'prgLevel
        '
        Me.prgLevel.Location = New System.Drawing.Point(264, 178)
        Me.prgLevel.Name = "prgLevel"
        Me.prgLevel.Size = New System.Drawing.Size(128, 12)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(184, 208)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 26)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(292, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 26)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmMedia
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(400, 242)
        Me.Controls.Add(Me.lblEntry)
        Me.Controls.Add(Me.lblMedType)
        Me.Controls.Add(Me.cboMedType)
        Me.Controls.Add(Me.lstMed)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdRecord)
        Me.Controls.Add(Me.cmdPlay)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.prgLevel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMedia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Media des Eintrags"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
