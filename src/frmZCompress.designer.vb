<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZCompress
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.filCompress = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.dirCompress = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.drvCompress = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.cboPattern = New System.Windows.Forms.ComboBox()
        Me.chkNoSpecChar = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.chkCheckResult = New System.Windows.Forms.CheckBox()
        Me.chkCopyDate = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'filCompress
        '
        Me.filCompress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.filCompress.BackColor = System.Drawing.SystemColors.Window
        Me.filCompress.Cursor = System.Windows.Forms.Cursors.Default
        Me.filCompress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filCompress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filCompress.FormattingEnabled = True
        Me.filCompress.Location = New System.Drawing.Point(264, 24)
        Me.filCompress.Name = "filCompress"
        Me.filCompress.Pattern = "*.wmf;*.bmp;*.mrg"
        Me.filCompress.Size = New System.Drawing.Size(225, 564)
        Me.filCompress.TabIndex = 5
        '
        'dirCompress
        '
        Me.dirCompress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dirCompress.BackColor = System.Drawing.SystemColors.Window
        Me.dirCompress.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirCompress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dirCompress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirCompress.FormattingEnabled = True
        Me.dirCompress.IntegralHeight = False
        Me.dirCompress.Location = New System.Drawing.Point(24, 48)
        Me.dirCompress.Name = "dirCompress"
        Me.dirCompress.Size = New System.Drawing.Size(225, 568)
        Me.dirCompress.TabIndex = 4
        '
        'drvCompress
        '
        Me.drvCompress.BackColor = System.Drawing.SystemColors.Window
        Me.drvCompress.Cursor = System.Windows.Forms.Cursors.Default
        Me.drvCompress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drvCompress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drvCompress.FormattingEnabled = True
        Me.drvCompress.Location = New System.Drawing.Point(24, 24)
        Me.drvCompress.Name = "drvCompress"
        Me.drvCompress.Size = New System.Drawing.Size(225, 21)
        Me.drvCompress.TabIndex = 3
        '
        'cboPattern
        '
        Me.cboPattern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPattern.FormattingEnabled = True
        Me.cboPattern.Location = New System.Drawing.Point(264, 592)
        Me.cboPattern.Name = "cboPattern"
        Me.cboPattern.Size = New System.Drawing.Size(224, 21)
        Me.cboPattern.TabIndex = 6
        '
        'chkNoSpecChar
        '
        Me.chkNoSpecChar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNoSpecChar.AutoSize = True
        Me.chkNoSpecChar.Checked = True
        Me.chkNoSpecChar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNoSpecChar.Location = New System.Drawing.Point(24, 623)
        Me.chkNoSpecChar.Name = "chkNoSpecChar"
        Me.chkNoSpecChar.Size = New System.Drawing.Size(273, 17)
        Me.chkNoSpecChar.TabIndex = 8
        Me.chkNoSpecChar.Text = "Sonderzeichen aus .vp3-Dateinamen entfernen§§§§"
        Me.chkNoSpecChar.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Location = New System.Drawing.Point(24, 712)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(464, 16)
        Me.lblStatus.TabIndex = 9
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(24, 680)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(224, 24)
        Me.cmdStart.TabIndex = 10
        Me.cmdStart.Text = "&Alle Dateien komprimieren§§§§"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(264, 680)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 24)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Stop§§§§"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'cmdEnd
        '
        Me.cmdEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEnd.Location = New System.Drawing.Point(384, 680)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(104, 24)
        Me.cmdEnd.TabIndex = 12
        Me.cmdEnd.Text = "Be&enden§§§§"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(504, 24)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(496, 680)
        Me.txtLog.TabIndex = 13
        '
        'chkCheckResult
        '
        Me.chkCheckResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCheckResult.AutoSize = True
        Me.chkCheckResult.Checked = True
        Me.chkCheckResult.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheckResult.Location = New System.Drawing.Point(24, 659)
        Me.chkCheckResult.Name = "chkCheckResult"
        Me.chkCheckResult.Size = New System.Drawing.Size(145, 17)
        Me.chkCheckResult.TabIndex = 14
        Me.chkCheckResult.Text = "Ergebnis überprüfen§§§§"
        Me.chkCheckResult.UseVisualStyleBackColor = True
        '
        'chkCopyDate
        '
        Me.chkCopyDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCopyDate.AutoSize = True
        Me.chkCopyDate.Checked = True
        Me.chkCopyDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCopyDate.Location = New System.Drawing.Point(24, 641)
        Me.chkCopyDate.Name = "chkCopyDate"
        Me.chkCopyDate.Size = New System.Drawing.Size(267, 17)
        Me.chkCopyDate.TabIndex = 15
        Me.chkCopyDate.Text = "Dateidatum in komprimierte Datei übernehmen§§§§"
        Me.chkCopyDate.UseVisualStyleBackColor = True
        '
        'frmZCompress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.chkCopyDate)
        Me.Controls.Add(Me.chkCheckResult)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.chkNoSpecChar)
        Me.Controls.Add(Me.cboPattern)
        Me.Controls.Add(Me.filCompress)
        Me.Controls.Add(Me.dirCompress)
        Me.Controls.Add(Me.drvCompress)
        Me.Name = "frmZCompress"
        Me.ShowIcon = False
        Me.Text = "Download-Vokabeldateien komprimieren§§§§"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents filCompress As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents dirCompress As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents drvCompress As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents cboPattern As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoSpecChar As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents chkCheckResult As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyDate As System.Windows.Forms.CheckBox
End Class
