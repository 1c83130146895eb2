Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmExportDB
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As IContainer
	Public ToolTip1 As ToolTip
	Public WithEvents lblDest As Label
	Public WithEvents lblNewFile As Label
	Public WithEvents txtNewFile As TextBox
	Public WithEvents chkNewFile As CheckBox
	Public WithEvents optPublic As RadioButton
	Public WithEvents optPrivate As RadioButton
	Public WithEvents chkVFile As CheckBox
	Public WithEvents lblCat As Label
	Public WithEvents lblStyle As Label
	Public WithEvents chkNoDoubleVoc As CheckBox
	Public WithEvents chkNoDoubleCat As CheckBox
	Public WithEvents cboCat As ComboBox
	Public WithEvents cboStyle As ComboBox
	Public WithEvents chkExportResults As CheckBox
	Public WithEvents tabExport As TabControl
	Public WithEvents tpgDest As TabPage
	Public WithEvents tpgSettings As TabPage
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.tabExport = New System.Windows.Forms.TabControl()
		Me.tpgDest = New System.Windows.Forms.TabPage()
		Me.cmdVFNone = New System.Windows.Forms.Button()
		Me.cmdVFAll = New System.Windows.Forms.Button()
		Me.lstVFile = New System.Windows.Forms.CheckedListBox()
		Me.txtNewFile = New System.Windows.Forms.TextBox()
		Me.optPrivate = New System.Windows.Forms.RadioButton()
		Me.optPublic = New System.Windows.Forms.RadioButton()
		Me.lblDest = New System.Windows.Forms.Label()
		Me.lblNewFile = New System.Windows.Forms.Label()
		Me.chkNewFile = New System.Windows.Forms.CheckBox()
		Me.chkVFile = New System.Windows.Forms.CheckBox()
		Me.tpgSettings = New System.Windows.Forms.TabPage()
		Me.cboCat = New System.Windows.Forms.ComboBox()
		Me.cboStyle = New System.Windows.Forms.ComboBox()
		Me.lblCat = New System.Windows.Forms.Label()
		Me.lblStyle = New System.Windows.Forms.Label()
		Me.chkNoDoubleVoc = New System.Windows.Forms.CheckBox()
		Me.chkNoDoubleCat = New System.Windows.Forms.CheckBox()
		Me.chkExportResults = New System.Windows.Forms.CheckBox()
		Me.tabExport.SuspendLayout()
		Me.tpgDest.SuspendLayout()
		Me.tpgSettings.SuspendLayout()
		Me.SuspendLayout()
		'
		'tabExport
		'
		Me.tabExport.Controls.Add(Me.tpgDest)
		Me.tabExport.Controls.Add(Me.tpgSettings)
		Me.tabExport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabExport.ItemSize = New Drawing.Size(42, 18)
		Me.tabExport.Location = New Drawing.Point(16, 40)
		Me.tabExport.Name = "tabExport"
		Me.tabExport.SelectedIndex = 1
		Me.tabExport.Size = New Drawing.Size(480, 400)
		Me.tabExport.TabIndex = 0
		'
		'tpgDest
		'
		Me.tpgDest.BackColor = System.Drawing.SystemColors.Highlight
		Me.tpgDest.Controls.Add(Me.cmdVFNone)
		Me.tpgDest.Controls.Add(Me.cmdVFAll)
		Me.tpgDest.Controls.Add(Me.lstVFile)
		Me.tpgDest.Controls.Add(Me.txtNewFile)
		Me.tpgDest.Controls.Add(Me.optPrivate)
		Me.tpgDest.Controls.Add(Me.optPublic)
		Me.tpgDest.Controls.Add(Me.lblDest)
		Me.tpgDest.Controls.Add(Me.lblNewFile)
		Me.tpgDest.Controls.Add(Me.chkNewFile)
		Me.tpgDest.Controls.Add(Me.chkVFile)
		Me.tpgDest.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.tpgDest.Location = New Drawing.Point(4, 22)
		Me.tpgDest.Name = "tpgDest"
		Me.tpgDest.Size = New Drawing.Size(472, 374)
		Me.tpgDest.TabIndex = 1
		Me.tpgDest.Text = "&Zieldatei§01212§"
		'
		'cmdVFNone
		'
		Me.cmdVFNone.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
		Me.cmdVFNone.BackColor = System.Drawing.SystemColors.Highlight
		Me.cmdVFNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdVFNone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdVFNone.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cmdVFNone.Location = New Drawing.Point(384, 116)
		Me.cmdVFNone.Name = "cmdVFNone"
		Me.cmdVFNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdVFNone.Size = New Drawing.Size(72, 25)
		Me.cmdVFNone.TabIndex = 8
		Me.cmdVFNone.Text = "Keine§01213§"
		Me.cmdVFNone.UseVisualStyleBackColor = False
		'
		'cmdVFAll
		'
		Me.cmdVFAll.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
		Me.cmdVFAll.BackColor = System.Drawing.SystemColors.Highlight
		Me.cmdVFAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdVFAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdVFAll.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cmdVFAll.Location = New Drawing.Point(312, 116)
		Me.cmdVFAll.Name = "cmdVFAll"
		Me.cmdVFAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdVFAll.Size = New Drawing.Size(72, 25)
		Me.cmdVFAll.TabIndex = 7
		Me.cmdVFAll.Text = "Alle§01214§"
		Me.cmdVFAll.UseVisualStyleBackColor = False
		'
		'lstVFile
		'
		Me.lstVFile.CheckOnClick = True
		Me.lstVFile.FormattingEnabled = True
		Me.lstVFile.Location = New Drawing.Point(40, 144)
		Me.lstVFile.MultiColumn = True
		Me.lstVFile.Name = "lstVFile"
		Me.lstVFile.Size = New Drawing.Size(416, 214)
		Me.lstVFile.TabIndex = 9
		'
		'txtNewFile
		'
		Me.txtNewFile.AcceptsReturn = True
		Me.txtNewFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNewFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewFile.Location = New Drawing.Point(168, 88)
		Me.txtNewFile.MaxLength = 0
		Me.txtNewFile.Name = "txtNewFile"
		Me.txtNewFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewFile.Size = New Drawing.Size(185, 20)
		Me.txtNewFile.TabIndex = 5
		Me.txtNewFile.Visible = False
		'
		'optPrivate
		'
		Me.optPrivate.AutoSize = True
		Me.optPrivate.BackColor = System.Drawing.SystemColors.Highlight
		Me.optPrivate.Checked = True
		Me.optPrivate.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPrivate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPrivate.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.optPrivate.Location = New Drawing.Point(272, 64)
		Me.optPrivate.Name = "optPrivate"
		Me.optPrivate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPrivate.Size = New Drawing.Size(101, 18)
		Me.optPrivate.TabIndex = 3
		Me.optPrivate.TabStop = True
		Me.optPrivate.Text = "&Persönlich§01215§"
		Me.optPrivate.UseVisualStyleBackColor = False
		'
		'optPublic
		'
		Me.optPublic.AutoSize = True
		Me.optPublic.BackColor = System.Drawing.SystemColors.Highlight
		Me.optPublic.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPublic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPublic.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.optPublic.Location = New Drawing.Point(168, 64)
		Me.optPublic.Name = "optPublic"
		Me.optPublic.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPublic.Size = New Drawing.Size(121, 18)
		Me.optPublic.TabIndex = 2
		Me.optPublic.Text = "&Öffentlich§01216§"
		Me.optPublic.UseVisualStyleBackColor = False
		'
		'lblDest
		'
		Me.lblDest.BackColor = System.Drawing.SystemColors.Highlight
		Me.lblDest.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDest.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblDest.Location = New Drawing.Point(16, 16)
		Me.lblDest.Name = "lblDest"
		Me.lblDest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDest.Size = New Drawing.Size(448, 33)
		Me.lblDest.TabIndex = 0
		Me.lblDest.Text = "In welche Vokabeldatei(en) möchten Sie die ausgewählten Vokabeln exportieren?§012" &
    "17§"
		'
		'lblNewFile
		'
		Me.lblNewFile.AutoSize = True
		Me.lblNewFile.BackColor = System.Drawing.SystemColors.Highlight
		Me.lblNewFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNewFile.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblNewFile.Location = New Drawing.Point(32, 88)
		Me.lblNewFile.Name = "lblNewFile"
		Me.lblNewFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewFile.Size = New Drawing.Size(131, 14)
		Me.lblNewFile.TabIndex = 4
		Me.lblNewFile.Text = "Name der Datei:§01218§"
		Me.lblNewFile.Visible = False
		'
		'chkNewFile
		'
		Me.chkNewFile.AutoSize = True
		Me.chkNewFile.BackColor = System.Drawing.SystemColors.Highlight
		Me.chkNewFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNewFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNewFile.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.chkNewFile.Location = New Drawing.Point(16, 64)
		Me.chkNewFile.Name = "chkNewFile"
		Me.chkNewFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNewFile.Size = New Drawing.Size(164, 18)
		Me.chkNewFile.TabIndex = 1
		Me.chkNewFile.Text = "Neue Vokabeldatei§01219§"
		Me.chkNewFile.UseVisualStyleBackColor = False
		'
		'chkVFile
		'
		Me.chkVFile.AutoSize = True
		Me.chkVFile.BackColor = System.Drawing.SystemColors.Highlight
		Me.chkVFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkVFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkVFile.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.chkVFile.Location = New Drawing.Point(16, 120)
		Me.chkVFile.Name = "chkVFile"
		Me.chkVFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkVFile.Size = New Drawing.Size(220, 18)
		Me.chkVFile.TabIndex = 6
		Me.chkVFile.Text = "Vorhandene Vokabeldatei(en)§01220§"
		Me.chkVFile.UseVisualStyleBackColor = False
		'
		'tpgSettings
		'
		Me.tpgSettings.BackColor = System.Drawing.SystemColors.Highlight
		Me.tpgSettings.Controls.Add(Me.cboCat)
		Me.tpgSettings.Controls.Add(Me.cboStyle)
		Me.tpgSettings.Controls.Add(Me.lblCat)
		Me.tpgSettings.Controls.Add(Me.lblStyle)
		Me.tpgSettings.Controls.Add(Me.chkNoDoubleVoc)
		Me.tpgSettings.Controls.Add(Me.chkNoDoubleCat)
		Me.tpgSettings.Controls.Add(Me.chkExportResults)
		Me.tpgSettings.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.tpgSettings.Location = New Drawing.Point(4, 22)
		Me.tpgSettings.Name = "tpgSettings"
		Me.tpgSettings.Size = New Drawing.Size(472, 374)
		Me.tpgSettings.TabIndex = 2
		Me.tpgSettings.Text = "&Einstellungen§01221§"
		'
		'cboCat
		'
		Me.cboCat.BackColor = System.Drawing.SystemColors.Window
		Me.cboCat.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCat.DropDownStyle = ComboBoxStyle.DropDownList
		Me.cboCat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCat.FormattingEnabled = True
		Me.cboCat.Location = New Drawing.Point(120, 48)
		Me.cboCat.Name = "cboCat"
		Me.cboCat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCat.Size = New Drawing.Size(233, 22)
		Me.cboCat.TabIndex = 3
		'
		'cboStyle
		'
		Me.cboStyle.BackColor = System.Drawing.SystemColors.Window
		Me.cboStyle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboStyle.DropDownStyle = ComboBoxStyle.DropDownList
		Me.cboStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboStyle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboStyle.FormattingEnabled = True
		Me.cboStyle.Location = New Drawing.Point(120, 21)
		Me.cboStyle.Name = "cboStyle"
		Me.cboStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboStyle.Size = New Drawing.Size(233, 22)
		Me.cboStyle.TabIndex = 1
		'
		'lblCat
		'
		Me.lblCat.AutoSize = True
		Me.lblCat.BackColor = System.Drawing.SystemColors.Highlight
		Me.lblCat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCat.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblCat.Location = New Drawing.Point(16, 52)
		Me.lblCat.Name = "lblCat"
		Me.lblCat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCat.Size = New Drawing.Size(142, 14)
		Me.lblCat.TabIndex = 2
		Me.lblCat.Text = "Zusatz&kategorien:§01222§"
		'
		'lblStyle
		'
		Me.lblStyle.AutoSize = True
		Me.lblStyle.BackColor = System.Drawing.SystemColors.Highlight
		Me.lblStyle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStyle.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblStyle.Location = New Drawing.Point(16, 25)
		Me.lblStyle.Name = "lblStyle"
		Me.lblStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStyle.Size = New Drawing.Size(109, 14)
		Me.lblStyle.TabIndex = 0
		Me.lblStyle.Text = "&Schriftstile:§01223§"
		'
		'chkNoDoubleVoc
		'
		Me.chkNoDoubleVoc.AutoSize = True
		Me.chkNoDoubleVoc.BackColor = System.Drawing.SystemColors.Highlight
		Me.chkNoDoubleVoc.Checked = True
		Me.chkNoDoubleVoc.CheckState = CheckState.Checked
		Me.chkNoDoubleVoc.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoDoubleVoc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNoDoubleVoc.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.chkNoDoubleVoc.Location = New Drawing.Point(16, 103)
		Me.chkNoDoubleVoc.Name = "chkNoDoubleVoc"
		Me.chkNoDoubleVoc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoDoubleVoc.Size = New Drawing.Size(222, 18)
		Me.chkNoDoubleVoc.TabIndex = 5
		Me.chkNoDoubleVoc.Text = "Vokabeln: Doppelte &vermeiden§01224§"
		Me.chkNoDoubleVoc.UseVisualStyleBackColor = False
		'
		'chkNoDoubleCat
		'
		Me.chkNoDoubleCat.AutoSize = True
		Me.chkNoDoubleCat.BackColor = System.Drawing.SystemColors.Highlight
		Me.chkNoDoubleCat.Checked = True
		Me.chkNoDoubleCat.CheckState = CheckState.Checked
		Me.chkNoDoubleCat.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoDoubleCat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkNoDoubleCat.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.chkNoDoubleCat.Location = New Drawing.Point(16, 79)
		Me.chkNoDoubleCat.Name = "chkNoDoubleCat"
		Me.chkNoDoubleCat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoDoubleCat.Size = New Drawing.Size(259, 18)
		Me.chkNoDoubleCat.TabIndex = 4
		Me.chkNoDoubleCat.Text = "Zusatzkategorien: &Doppelte vermeiden§01225§"
		Me.chkNoDoubleCat.UseVisualStyleBackColor = False
		Me.chkNoDoubleCat.Visible = False
		'
		'chkExportResults
		'
		Me.chkExportResults.AutoSize = True
		Me.chkExportResults.BackColor = System.Drawing.SystemColors.Highlight
		Me.chkExportResults.Checked = True
		Me.chkExportResults.CheckState = CheckState.Checked
		Me.chkExportResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkExportResults.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkExportResults.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.chkExportResults.Location = New Drawing.Point(16, 127)
		Me.chkExportResults.Name = "chkExportResults"
		Me.chkExportResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkExportResults.Size = New Drawing.Size(222, 18)
		Me.chkExportResults.TabIndex = 6
		Me.chkExportResults.Text = "&Lernergebnisse mit übertragen§01226§"
		Me.chkExportResults.UseVisualStyleBackColor = False
		'
		'frmExportDB
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New Drawing.Size(512, 454)
		Me.ControlBox = False
		Me.Controls.Add(Me.tabExport)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmExportDB"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = FormStartPosition.WindowsDefaultBounds
		Me.Text = "Vokabeln in andere Vokabeldatei exportieren§01227§"
		Me.tabExport.ResumeLayout(False)
		Me.tpgDest.ResumeLayout(False)
		Me.tpgDest.PerformLayout()
		Me.tpgSettings.ResumeLayout(False)
		Me.tpgSettings.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents lstVFile As CheckedListBox
	Public WithEvents cmdVFNone As Button
	Public WithEvents cmdVFAll As Button
#End Region 
End Class
