Partial Class frmFilter
    Inherits System.Windows.Forms.Form

    'Notiz: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSelNothing = New System.Windows.Forms.Button()
        Me.cmdSelAll = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdChangeDouble = New System.Windows.Forms.Button()
        Me.cmdCheat = New System.Windows.Forms.Button()
        Me.f3dSel = New System.Windows.Forms.Panel()
        Me.cboLimitCrit = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdFilterCount = New System.Windows.Forms.Button()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.chkFilterCount = New System.Windows.Forms.CheckBox()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.lblLimitCapt2 = New System.Windows.Forms.Label()
        Me.txtLimit = New System.Windows.Forms.TextBox()
        Me.lblLimitCapt = New System.Windows.Forms.Label()
        Me.lblSelCapt = New System.Windows.Forms.Label()
        Me.lblSelCapt2 = New System.Windows.Forms.Label()
        Me.lblSel = New System.Windows.Forms.Label()
        Me.f3dChapDir = New System.Windows.Forms.Panel()
        Me.chkShowFilter = New System.Windows.Forms.CheckBox()
        Me.f3dFurtherFilter2 = New System.Windows.Forms.Panel()
        Me.cboUnitCount = New System.Windows.Forms.ComboBox()
        Me.cboVal = New System.Windows.Forms.ComboBox()
        Me.cboAge = New System.Windows.Forms.ComboBox()
        Me.f3dChapter = New System.Windows.Forms.Panel()
        Me._cboChapter_0 = New System.Windows.Forms.ComboBox()
        Me._cboChapter_3 = New System.Windows.Forms.ComboBox()
        Me._cboChapter_1 = New System.Windows.Forms.ComboBox()
        Me._cboChapter_2 = New System.Windows.Forms.ComboBox()
        Me.vsbChapDir = New System.Windows.Forms.VScrollBar()
        Me.picChapDir = New System.Windows.Forms.PictureBox()
        Me.f3dFurtherFilter1 = New System.Windows.Forms.Panel()
        Me.lblValFrom = New System.Windows.Forms.Label()
        Me.txtUnitCountTo = New System.Windows.Forms.TextBox()
        Me.txtValTo = New System.Windows.Forms.TextBox()
        Me.txtAgeTo = New System.Windows.Forms.TextBox()
        Me.txtAgeFrom = New System.Windows.Forms.TextBox()
        Me.txtValFrom = New System.Windows.Forms.TextBox()
        Me.lblAgeFrom = New System.Windows.Forms.Label()
        Me.lblVal = New System.Windows.Forms.Label()
        Me.lblAge = New System.Windows.Forms.Label()
        Me.lblUnitCountFrom = New System.Windows.Forms.Label()
        Me.txtUnitCountFrom = New System.Windows.Forms.TextBox()
        Me.lblUnitCountTo = New System.Windows.Forms.Label()
        Me.lblAgeTo = New System.Windows.Forms.Label()
        Me.lblValTo = New System.Windows.Forms.Label()
        Me.chkShowChapter = New System.Windows.Forms.CheckBox()
        Me.lblShpChapDir = New System.Windows.Forms.Label()
        Me.f3dCrit = New System.Windows.Forms.Panel()
        Me.dgvFilter = New System.Windows.Forms.DataGridView()
        Me.cboBoole = New System.Windows.Forms.ComboBox()
        Me.cmdChangeReset = New System.Windows.Forms.Button()
        Me.cmdRangeRefresh = New System.Windows.Forms.Button()
        Me.cmdResetFilter = New System.Windows.Forms.Button()
        Me.f3dChange = New System.Windows.Forms.Panel()
        Me.cmdChangeApply = New System.Windows.Forms.Button()
        Me.cmdChangeDelete = New System.Windows.Forms.Button()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.lblBoole = New System.Windows.Forms.Label()
        Me.lblFilterHelp = New System.Windows.Forms.Label()
        Me.cmdTutor = New System.Windows.Forms.Button()
        Me.cmdChapDir = New System.Windows.Forms.Button()
        Me.cmdCrit = New System.Windows.Forms.Button()
        Me.f3dSel.SuspendLayout()
        Me.f3dChapDir.SuspendLayout()
        Me.f3dFurtherFilter2.SuspendLayout()
        Me.f3dChapter.SuspendLayout()
        CType(Me.picChapDir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dFurtherFilter1.SuspendLayout()
        Me.f3dCrit.SuspendLayout()
        CType(Me.dgvFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dChange.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSelNothing
        '
        Me.cmdSelNothing.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdSelNothing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelNothing.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelNothing.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdSelNothing.Location = New System.Drawing.Point(224, 5)
        Me.cmdSelNothing.Name = "cmdSelNothing"
        Me.cmdSelNothing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelNothing.Size = New System.Drawing.Size(72, 21)
        Me.cmdSelNothing.TabIndex = 40
        Me.cmdSelNothing.Text = "ni&chts§01453§"
        Me.ToolTip1.SetToolTip(Me.cmdSelNothing, "Auswahl löschen§01454§")
        Me.cmdSelNothing.UseVisualStyleBackColor = False
        '
        'cmdSelAll
        '
        Me.cmdSelAll.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdSelAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelAll.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdSelAll.Location = New System.Drawing.Point(152, 5)
        Me.cmdSelAll.Name = "cmdSelAll"
        Me.cmdSelAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelAll.Size = New System.Drawing.Size(72, 21)
        Me.cmdSelAll.TabIndex = 39
        Me.cmdSelAll.Text = "&alles§01455§"
        Me.ToolTip1.SetToolTip(Me.cmdSelAll, "Alles auswählen§01456§")
        Me.cmdSelAll.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(496, 11)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(52, 21)
        Me.cmdReset.TabIndex = 75
        Me.cmdReset.Text = "alles§01457§"
        Me.ToolTip1.SetToolTip(Me.cmdReset, "Filter zurücksetzen§01458§")
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdApply.Location = New System.Drawing.Point(336, 36)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(296, 22)
        Me.cmdApply.TabIndex = 36
        Me.cmdApply.Text = "Ergebnis in den Zwischenspeicher (x) schreiben§01459§"
        Me.ToolTip1.SetToolTip(Me.cmdApply, "Ergebnis der Verknüpfung nach x schreiben (so dass x mit einer weiteren Auswahl ve" & _
                "rknüpft werden kann)§01460§")
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cmdChangeDouble
        '
        Me.cmdChangeDouble.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdChangeDouble.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeDouble.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeDouble.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdChangeDouble.Location = New System.Drawing.Point(80, 0)
        Me.cmdChangeDouble.Name = "cmdChangeDouble"
        Me.cmdChangeDouble.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeDouble.Size = New System.Drawing.Size(168, 21)
        Me.cmdChangeDouble.TabIndex = 32
        Me.cmdChangeDouble.Text = "Vokabeln verdoppeln§01461§"
        Me.ToolTip1.SetToolTip(Me.cmdChangeDouble, "Kopie der ausgewählten Vokabeln ans Ende der Vokabelliste anfügen§01462§")
        Me.cmdChangeDouble.UseVisualStyleBackColor = False
        '
        'cmdCheat
        '
        Me.cmdCheat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCheat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheat.Location = New System.Drawing.Point(528, 8)
        Me.cmdCheat.Name = "cmdCheat"
        Me.cmdCheat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCheat.Size = New System.Drawing.Size(136, 23)
        Me.cmdCheat.TabIndex = 62
        Me.cmdCheat.Text = "Werte erfinden§01463§"
        Me.cmdCheat.UseVisualStyleBackColor = False
        Me.cmdCheat.Visible = False
        '
        'f3dSel
        '
        Me.f3dSel.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dSel.Controls.Add(Me.cmdSelNothing)
        Me.f3dSel.Controls.Add(Me.cmdSelAll)
        Me.f3dSel.Controls.Add(Me.cboLimitCrit)
        Me.f3dSel.Controls.Add(Me.cmdCancel)
        Me.f3dSel.Controls.Add(Me.cmdFilterCount)
        Me.f3dSel.Controls.Add(Me.cmdOptions)
        Me.f3dSel.Controls.Add(Me.cmdOK)
        Me.f3dSel.Controls.Add(Me.chkFilterCount)
        Me.f3dSel.Controls.Add(Me.lblLimit)
        Me.f3dSel.Controls.Add(Me.lblLimitCapt2)
        Me.f3dSel.Controls.Add(Me.txtLimit)
        Me.f3dSel.Controls.Add(Me.lblLimitCapt)
        Me.f3dSel.Controls.Add(Me.lblSelCapt)
        Me.f3dSel.Controls.Add(Me.lblSelCapt2)
        Me.f3dSel.Controls.Add(Me.lblSel)
        Me.f3dSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dSel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dSel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dSel.Location = New System.Drawing.Point(16, 612)
        Me.f3dSel.Name = "f3dSel"
        Me.f3dSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dSel.Size = New System.Drawing.Size(649, 52)
        Me.f3dSel.TabIndex = 58
        '
        'cboLimitCrit
        '
        Me.cboLimitCrit.BackColor = System.Drawing.SystemColors.Window
        Me.cboLimitCrit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLimitCrit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLimitCrit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLimitCrit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLimitCrit.FormattingEnabled = True
        Me.cboLimitCrit.Location = New System.Drawing.Point(152, 27)
        Me.cboLimitCrit.Name = "cboLimitCrit"
        Me.cboLimitCrit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLimitCrit.Size = New System.Drawing.Size(144, 22)
        Me.cboLimitCrit.TabIndex = 44
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdCancel.Location = New System.Drawing.Point(536, 24)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 21)
        Me.cmdCancel.TabIndex = 140
        Me.cmdCancel.Text = "Abbrechen§01464§"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        'cmdFilterCount
        '
        Me.cmdFilterCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFilterCount.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdFilterCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFilterCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFilterCount.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdFilterCount.Location = New System.Drawing.Point(536, 3)
        Me.cmdFilterCount.Name = "cmdFilterCount"
        Me.cmdFilterCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFilterCount.Size = New System.Drawing.Size(89, 21)
        Me.cmdFilterCount.TabIndex = 124
        Me.cmdFilterCount.Text = "Jetzt zählen§01471§"
        Me.cmdFilterCount.UseVisualStyleBackColor = False
        Me.cmdFilterCount.Visible = False
        '
        'cmdOptions
        '
        Me.cmdOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOptions.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOptions.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdOptions.Location = New System.Drawing.Point(536, 3)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOptions.Size = New System.Drawing.Size(89, 21)
        Me.cmdOptions.TabIndex = 125
        Me.cmdOptions.Text = "&Optionen§01470§"
        Me.cmdOptions.UseVisualStyleBackColor = False
        Me.cmdOptions.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdOK.Location = New System.Drawing.Point(440, 25)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(92, 21)
        Me.cmdOK.TabIndex = 126
        Me.cmdOK.Text = "&OK§01465§"
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Visible = False
        '
        'chkFilterCount
        '
        Me.chkFilterCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFilterCount.AutoSize = True
        Me.chkFilterCount.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkFilterCount.Checked = True
        Me.chkFilterCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFilterCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilterCount.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkFilterCount.Location = New System.Drawing.Point(440, 6)
        Me.chkFilterCount.Name = "chkFilterCount"
        Me.chkFilterCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFilterCount.Size = New System.Drawing.Size(144, 18)
        Me.chkFilterCount.TabIndex = 123
        Me.chkFilterCount.Text = "Dauernd zählen§01472§"
        Me.chkFilterCount.UseVisualStyleBackColor = False
        '
        'lblLimit
        '
        Me.lblLimit.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblLimit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLimit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLimit.Location = New System.Drawing.Point(304, 29)
        Me.lblLimit.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLimit.Size = New System.Drawing.Size(59, 15)
        Me.lblLimit.TabIndex = 139
        Me.lblLimit.Text = "0"
        Me.lblLimit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblLimit.Visible = False
        '
        'lblLimitCapt2
        '
        Me.lblLimitCapt2.AutoSize = True
        Me.lblLimitCapt2.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblLimitCapt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLimitCapt2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitCapt2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLimitCapt2.Location = New System.Drawing.Point(368, 29)
        Me.lblLimitCapt2.Name = "lblLimitCapt2"
        Me.lblLimitCapt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLimitCapt2.Size = New System.Drawing.Size(94, 14)
        Me.lblLimitCapt2.TabIndex = 45
        Me.lblLimitCapt2.Text = "Vo&kabeln§01466§"
        '
        'txtLimit
        '
        Me.txtLimit.AcceptsReturn = True
        Me.txtLimit.BackColor = System.Drawing.SystemColors.Window
        Me.txtLimit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLimit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLimit.Location = New System.Drawing.Point(304, 29)
        Me.txtLimit.Margin = New System.Windows.Forms.Padding(0)
        Me.txtLimit.MaxLength = 0
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimit.Size = New System.Drawing.Size(56, 15)
        Me.txtLimit.TabIndex = 46
        Me.txtLimit.Text = "25"
        Me.txtLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLimitCapt
        '
        Me.lblLimitCapt.AutoSize = True
        Me.lblLimitCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblLimitCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLimitCapt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLimitCapt.Location = New System.Drawing.Point(16, 28)
        Me.lblLimitCapt.Name = "lblLimitCapt"
        Me.lblLimitCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLimitCapt.Size = New System.Drawing.Size(176, 16)
        Me.lblLimitCapt.TabIndex = 43
        Me.lblLimitCapt.Text = "Da&von verwenden:§01467§"
        '
        'lblSelCapt
        '
        Me.lblSelCapt.AutoSize = True
        Me.lblSelCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSelCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelCapt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSelCapt.Location = New System.Drawing.Point(16, 6)
        Me.lblSelCapt.Name = "lblSelCapt"
        Me.lblSelCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelCapt.Size = New System.Drawing.Size(171, 16)
        Me.lblSelCapt.TabIndex = 38
        Me.lblSelCapt.Text = "Aktuelle Auswahl:§01468§"
        '
        'lblSelCapt2
        '
        Me.lblSelCapt2.AutoSize = True
        Me.lblSelCapt2.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSelCapt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelCapt2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelCapt2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSelCapt2.Location = New System.Drawing.Point(368, 7)
        Me.lblSelCapt2.Name = "lblSelCapt2"
        Me.lblSelCapt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelCapt2.Size = New System.Drawing.Size(94, 14)
        Me.lblSelCapt2.TabIndex = 42
        Me.lblSelCapt2.Text = "Vokabeln§01469§"
        '
        'lblSel
        '
        Me.lblSel.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSel.Location = New System.Drawing.Point(304, 7)
        Me.lblSel.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSel.Name = "lblSel"
        Me.lblSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSel.Size = New System.Drawing.Size(59, 15)
        Me.lblSel.TabIndex = 41
        Me.lblSel.Text = "0"
        Me.lblSel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'f3dChapDir
        '
        Me.f3dChapDir.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dChapDir.Controls.Add(Me.chkShowFilter)
        Me.f3dChapDir.Controls.Add(Me.f3dFurtherFilter2)
        Me.f3dChapDir.Controls.Add(Me.f3dChapter)
        Me.f3dChapDir.Controls.Add(Me.vsbChapDir)
        Me.f3dChapDir.Controls.Add(Me.picChapDir)
        Me.f3dChapDir.Controls.Add(Me.f3dFurtherFilter1)
        Me.f3dChapDir.Controls.Add(Me.chkShowChapter)
        Me.f3dChapDir.Controls.Add(Me.lblShpChapDir)
        Me.f3dChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dChapDir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dChapDir.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dChapDir.Location = New System.Drawing.Point(16, 32)
        Me.f3dChapDir.Name = "f3dChapDir"
        Me.f3dChapDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dChapDir.Size = New System.Drawing.Size(649, 580)
        Me.f3dChapDir.TabIndex = 63
        '
        'chkShowFilter
        '
        Me.chkShowFilter.AutoSize = True
        Me.chkShowFilter.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkShowFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowFilter.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowFilter.Location = New System.Drawing.Point(16, 13)
        Me.chkShowFilter.Name = "chkShowFilter"
        Me.chkShowFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowFilter.Size = New System.Drawing.Size(109, mintGRID_VSB_WIDTH_PX)
        Me.chkShowFilter.TabIndex = 124
        Me.chkShowFilter.Text = "Filter§01474§"
        Me.chkShowFilter.UseVisualStyleBackColor = False
        '
        'f3dFurtherFilter2
        '
        Me.f3dFurtherFilter2.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dFurtherFilter2.Controls.Add(Me.cboUnitCount)
        Me.f3dFurtherFilter2.Controls.Add(Me.cboVal)
        Me.f3dFurtherFilter2.Controls.Add(Me.cboAge)
        Me.f3dFurtherFilter2.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dFurtherFilter2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dFurtherFilter2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dFurtherFilter2.Location = New System.Drawing.Point(96, 0)
        Me.f3dFurtherFilter2.Name = "f3dFurtherFilter2"
        Me.f3dFurtherFilter2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dFurtherFilter2.Size = New System.Drawing.Size(552, 36)
        Me.f3dFurtherFilter2.TabIndex = 76
        Me.f3dFurtherFilter2.Visible = False
        '
        'cboUnitCount
        '
        Me.cboUnitCount.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnitCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitCount.FormattingEnabled = True
        Me.cboUnitCount.Location = New System.Drawing.Point(0, 11)
        Me.cboUnitCount.Name = "cboUnitCount"
        Me.cboUnitCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitCount.Size = New System.Drawing.Size(132, 22)
        Me.cboUnitCount.TabIndex = 80
        '
        'cboVal
        '
        Me.cboVal.BackColor = System.Drawing.SystemColors.Window
        Me.cboVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboVal.FormattingEnabled = True
        Me.cboVal.Location = New System.Drawing.Point(136, 11)
        Me.cboVal.Name = "cboVal"
        Me.cboVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVal.Size = New System.Drawing.Size(268, 22)
        Me.cboVal.TabIndex = 78
        '
        'cboAge
        '
        Me.cboAge.BackColor = System.Drawing.SystemColors.Window
        Me.cboAge.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAge.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAge.FormattingEnabled = True
        Me.cboAge.Location = New System.Drawing.Point(408, 11)
        Me.cboAge.Name = "cboAge"
        Me.cboAge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAge.Size = New System.Drawing.Size(132, 22)
        Me.cboAge.TabIndex = 79
        '
        'f3dChapter
        '
        Me.f3dChapter.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dChapter.Controls.Add(Me._cboChapter_0)
        Me.f3dChapter.Controls.Add(Me._cboChapter_3)
        Me.f3dChapter.Controls.Add(Me._cboChapter_1)
        Me.f3dChapter.Controls.Add(Me._cboChapter_2)
        Me.f3dChapter.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dChapter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dChapter.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dChapter.Location = New System.Drawing.Point(96, 36)
        Me.f3dChapter.Name = "f3dChapter"
        Me.f3dChapter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dChapter.Size = New System.Drawing.Size(552, 25)
        Me.f3dChapter.TabIndex = 80
        Me.f3dChapter.Visible = False
        '
        '_cboChapter_0
        '
        Me._cboChapter_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboChapter_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboChapter_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboChapter_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboChapter_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboChapter_0.FormattingEnabled = True
        Me._cboChapter_0.Location = New System.Drawing.Point(0, 0)
        Me._cboChapter_0.Name = "_cboChapter_0"
        Me._cboChapter_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboChapter_0.Size = New System.Drawing.Size(132, 22)
        Me._cboChapter_0.TabIndex = 82
        '
        '_cboChapter_3
        '
        Me._cboChapter_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboChapter_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboChapter_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboChapter_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboChapter_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboChapter_3.FormattingEnabled = True
        Me._cboChapter_3.Location = New System.Drawing.Point(408, 0)
        Me._cboChapter_3.Name = "_cboChapter_3"
        Me._cboChapter_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboChapter_3.Size = New System.Drawing.Size(132, 22)
        Me._cboChapter_3.TabIndex = 85
        '
        '_cboChapter_1
        '
        Me._cboChapter_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboChapter_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboChapter_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboChapter_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboChapter_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboChapter_1.FormattingEnabled = True
        Me._cboChapter_1.Location = New System.Drawing.Point(136, 0)
        Me._cboChapter_1.Name = "_cboChapter_1"
        Me._cboChapter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboChapter_1.Size = New System.Drawing.Size(132, 22)
        Me._cboChapter_1.TabIndex = 83
        '
        '_cboChapter_2
        '
        Me._cboChapter_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboChapter_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboChapter_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboChapter_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboChapter_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboChapter_2.FormattingEnabled = True
        Me._cboChapter_2.Location = New System.Drawing.Point(272, 0)
        Me._cboChapter_2.Name = "_cboChapter_2"
        Me._cboChapter_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboChapter_2.Size = New System.Drawing.Size(132, 22)
        Me._cboChapter_2.TabIndex = 84
        '
        'vsbChapDir
        '
        Me.vsbChapDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vsbChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbChapDir.LargeChange = 1
        Me.vsbChapDir.Location = New System.Drawing.Point(624, 64)
        Me.vsbChapDir.Maximum = 32767
        Me.vsbChapDir.Minimum = 1
        Me.vsbChapDir.Name = "vsbChapDir"
        Me.vsbChapDir.Size = New System.Drawing.Size(14, 512)
        Me.vsbChapDir.TabIndex = 86
        Me.vsbChapDir.TabStop = True
        Me.vsbChapDir.Value = 1
        Me.vsbChapDir.Visible = False
        '
        'picChapDir
        '
        Me.picChapDir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picChapDir.BackColor = System.Drawing.SystemColors.Window
        Me.picChapDir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.picChapDir.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picChapDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picChapDir.Location = New System.Drawing.Point(16, 64)
        Me.picChapDir.Name = "picChapDir"
        Me.picChapDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picChapDir.Size = New System.Drawing.Size(608, 512)
        Me.picChapDir.TabIndex = 85
        Me.picChapDir.TabStop = False
        '
        'f3dFurtherFilter1
        '
        Me.f3dFurtherFilter1.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dFurtherFilter1.Controls.Add(Me.lblValFrom)
        Me.f3dFurtherFilter1.Controls.Add(Me.txtUnitCountTo)
        Me.f3dFurtherFilter1.Controls.Add(Me.cmdReset)
        Me.f3dFurtherFilter1.Controls.Add(Me.txtValTo)
        Me.f3dFurtherFilter1.Controls.Add(Me.txtAgeTo)
        Me.f3dFurtherFilter1.Controls.Add(Me.txtAgeFrom)
        Me.f3dFurtherFilter1.Controls.Add(Me.txtValFrom)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblAgeFrom)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblVal)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblAge)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblUnitCountFrom)
        Me.f3dFurtherFilter1.Controls.Add(Me.txtUnitCountFrom)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblUnitCountTo)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblAgeTo)
        Me.f3dFurtherFilter1.Controls.Add(Me.lblValTo)
        Me.f3dFurtherFilter1.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dFurtherFilter1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dFurtherFilter1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dFurtherFilter1.Location = New System.Drawing.Point(96, 0)
        Me.f3dFurtherFilter1.Name = "f3dFurtherFilter1"
        Me.f3dFurtherFilter1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dFurtherFilter1.Size = New System.Drawing.Size(552, 36)
        Me.f3dFurtherFilter1.TabIndex = 64
        Me.f3dFurtherFilter1.Visible = False
        '
        'lblValFrom
        '
        Me.lblValFrom.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblValFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValFrom.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblValFrom.Location = New System.Drawing.Point(328, 14)
        Me.lblValFrom.Name = "lblValFrom"
        Me.lblValFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValFrom.Size = New System.Drawing.Size(63, 21)
        Me.lblValFrom.TabIndex = 65
        Me.lblValFrom.Text = "&Wertung:§01475§"
        Me.lblValFrom.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUnitCountTo
        '
        Me.txtUnitCountTo.AcceptsReturn = True
        Me.txtUnitCountTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnitCountTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnitCountTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitCountTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnitCountTo.Location = New System.Drawing.Point(104, 11)
        Me.txtUnitCountTo.MaxLength = 0
        Me.txtUnitCountTo.Name = "txtUnitCountTo"
        Me.txtUnitCountTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnitCountTo.Size = New System.Drawing.Size(33, mintGRID_VSB_WIDTH_PX)
        Me.txtUnitCountTo.TabIndex = 79
        Me.txtUnitCountTo.Text = "999"
        Me.txtUnitCountTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValTo
        '
        Me.txtValTo.AcceptsReturn = True
        Me.txtValTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtValTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValTo.Location = New System.Drawing.Point(440, 11)
        Me.txtValTo.MaxLength = 0
        Me.txtValTo.Name = "txtValTo"
        Me.txtValTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValTo.Size = New System.Drawing.Size(33, mintGRID_VSB_WIDTH_PX)
        Me.txtValTo.TabIndex = 68
        Me.txtValTo.Text = "100"
        Me.txtValTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAgeTo
        '
        Me.txtAgeTo.AcceptsReturn = True
        Me.txtAgeTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgeTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgeTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgeTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgeTo.Location = New System.Drawing.Point(244, 11)
        Me.txtAgeTo.MaxLength = 0
        Me.txtAgeTo.Name = "txtAgeTo"
        Me.txtAgeTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgeTo.Size = New System.Drawing.Size(33, mintGRID_VSB_WIDTH_PX)
        Me.txtAgeTo.TabIndex = 73
        Me.txtAgeTo.Text = "9999"
        Me.txtAgeTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAgeFrom
        '
        Me.txtAgeFrom.AcceptsReturn = True
        Me.txtAgeFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgeFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgeFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgeFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgeFrom.Location = New System.Drawing.Point(196, 11)
        Me.txtAgeFrom.MaxLength = 0
        Me.txtAgeFrom.Name = "txtAgeFrom"
        Me.txtAgeFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgeFrom.Size = New System.Drawing.Size(33, mintGRID_VSB_WIDTH_PX)
        Me.txtAgeFrom.TabIndex = 71
        Me.txtAgeFrom.Text = "0"
        Me.txtAgeFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValFrom
        '
        Me.txtValFrom.AcceptsReturn = True
        Me.txtValFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtValFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValFrom.Location = New System.Drawing.Point(392, 11)
        Me.txtValFrom.MaxLength = 0
        Me.txtValFrom.Name = "txtValFrom"
        Me.txtValFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValFrom.Size = New System.Drawing.Size(33, mintGRID_VSB_WIDTH_PX)
        Me.txtValFrom.TabIndex = 66
        Me.txtValFrom.Text = "0"
        Me.txtValFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAgeFrom
        '
        Me.lblAgeFrom.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblAgeFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAgeFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgeFrom.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblAgeFrom.Location = New System.Drawing.Point(140, 14)
        Me.lblAgeFrom.Name = "lblAgeFrom"
        Me.lblAgeFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAgeFrom.Size = New System.Drawing.Size(55, 21)
        Me.lblAgeFrom.TabIndex = 70
        Me.lblAgeFrom.Text = "A&lter:§01476§"
        Me.lblAgeFrom.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVal
        '
        Me.lblVal.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVal.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblVal.Location = New System.Drawing.Point(476, 14)
        Me.lblVal.Name = "lblVal"
        Me.lblVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVal.Size = New System.Drawing.Size(12, 17)
        Me.lblVal.TabIndex = 69
        Me.lblVal.Text = "%"
        '
        'lblAge
        '
        Me.lblAge.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblAge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAge.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAge.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblAge.Location = New System.Drawing.Point(280, 15)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAge.Size = New System.Drawing.Size(44, 17)
        Me.lblAge.TabIndex = 74
        Me.lblAge.Text = "Tage§01477§"
        '
        'lblUnitCountFrom
        '
        Me.lblUnitCountFrom.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblUnitCountFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnitCountFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitCountFrom.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblUnitCountFrom.Location = New System.Drawing.Point(0, 14)
        Me.lblUnitCountFrom.Name = "lblUnitCountFrom"
        Me.lblUnitCountFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnitCountFrom.Size = New System.Drawing.Size(55, 21)
        Me.lblUnitCountFrom.TabIndex = 76
        Me.lblUnitCountFrom.Text = "Lektionen:§01478§"
        Me.lblUnitCountFrom.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUnitCountFrom
        '
        Me.txtUnitCountFrom.AcceptsReturn = True
        Me.txtUnitCountFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnitCountFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUnitCountFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitCountFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnitCountFrom.Location = New System.Drawing.Point(56, 11)
        Me.txtUnitCountFrom.MaxLength = 0
        Me.txtUnitCountFrom.Name = "txtUnitCountFrom"
        Me.txtUnitCountFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUnitCountFrom.Size = New System.Drawing.Size(33, mintGRID_VSB_WIDTH_PX)
        Me.txtUnitCountFrom.TabIndex = 77
        Me.txtUnitCountFrom.Text = "0"
        Me.txtUnitCountFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnitCountTo
        '
        Me.lblUnitCountTo.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblUnitCountTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnitCountTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitCountTo.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblUnitCountTo.Location = New System.Drawing.Point(90, 14)
        Me.lblUnitCountTo.Name = "lblUnitCountTo"
        Me.lblUnitCountTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnitCountTo.Size = New System.Drawing.Size(13, 17)
        Me.lblUnitCountTo.TabIndex = 78
        Me.lblUnitCountTo.Text = "-"
        Me.lblUnitCountTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAgeTo
        '
        Me.lblAgeTo.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblAgeTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAgeTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgeTo.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblAgeTo.Location = New System.Drawing.Point(230, 14)
        Me.lblAgeTo.Name = "lblAgeTo"
        Me.lblAgeTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAgeTo.Size = New System.Drawing.Size(13, 17)
        Me.lblAgeTo.TabIndex = 72
        Me.lblAgeTo.Text = "-"
        Me.lblAgeTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblValTo
        '
        Me.lblValTo.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblValTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValTo.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblValTo.Location = New System.Drawing.Point(426, 14)
        Me.lblValTo.Name = "lblValTo"
        Me.lblValTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValTo.Size = New System.Drawing.Size(13, 17)
        Me.lblValTo.TabIndex = 67
        Me.lblValTo.Text = "-"
        Me.lblValTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkShowChapter
        '
        Me.chkShowChapter.AutoSize = True
        Me.chkShowChapter.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkShowChapter.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowChapter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowChapter.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowChapter.Location = New System.Drawing.Point(16, 37)
        Me.chkShowChapter.Name = "chkShowChapter"
        Me.chkShowChapter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowChapter.Size = New System.Drawing.Size(124, mintGRID_VSB_WIDTH_PX)
        Me.chkShowChapter.TabIndex = 125
        Me.chkShowChapter.Text = "Ebenen§01473§"
        Me.chkShowChapter.UseVisualStyleBackColor = False
        '
        'lblShpChapDir
        '
        Me.lblShpChapDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShpChapDir.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblShpChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShpChapDir.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShpChapDir.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblShpChapDir.Location = New System.Drawing.Point(0, 0)
        Me.lblShpChapDir.Name = "lblShpChapDir"
        Me.lblShpChapDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShpChapDir.Size = New System.Drawing.Size(649, 61)
        Me.lblShpChapDir.TabIndex = 123
        '
        'f3dCrit
        '
        Me.f3dCrit.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dCrit.Controls.Add(Me.dgvFilter)
        Me.f3dCrit.Controls.Add(Me.cboBoole)
        Me.f3dCrit.Controls.Add(Me.cmdApply)
        Me.f3dCrit.Controls.Add(Me.cmdChangeReset)
        Me.f3dCrit.Controls.Add(Me.cmdRangeRefresh)
        Me.f3dCrit.Controls.Add(Me.cmdResetFilter)
        Me.f3dCrit.Controls.Add(Me.f3dChange)
        Me.f3dCrit.Controls.Add(Me.lblBoole)
        Me.f3dCrit.Controls.Add(Me.lblFilterHelp)
        Me.f3dCrit.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dCrit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dCrit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dCrit.Location = New System.Drawing.Point(16, 32)
        Me.f3dCrit.Name = "f3dCrit"
        Me.f3dCrit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dCrit.Size = New System.Drawing.Size(649, 580)
        Me.f3dCrit.TabIndex = 48
        Me.f3dCrit.Visible = False
        '
        'dgvFilter
        '
        Me.dgvFilter.AllowUserToAddRows = False
        Me.dgvFilter.AllowUserToDeleteRows = False
        Me.dgvFilter.AllowUserToResizeRows = False
        Me.dgvFilter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFilter.BackgroundColor = System.Drawing.SystemColors.Highlight
        Me.dgvFilter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFilter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFilter.Location = New System.Drawing.Point(16, 96)
        Me.dgvFilter.MultiSelect = False
        Me.dgvFilter.Name = "dgvFilter"
        Me.dgvFilter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvFilter.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvFilter.Size = New System.Drawing.Size(616, 416)
        Me.dgvFilter.TabIndex = 155
        '
        'cboBoole
        '
        Me.cboBoole.BackColor = System.Drawing.SystemColors.Window
        Me.cboBoole.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBoole.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBoole.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBoole.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBoole.FormattingEnabled = True
        Me.cboBoole.Location = New System.Drawing.Point(16, 36)
        Me.cboBoole.Name = "cboBoole"
        Me.cboBoole.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBoole.Size = New System.Drawing.Size(312, 22)
        Me.cboBoole.TabIndex = 35
        '
        'cmdChangeReset
        '
        Me.cmdChangeReset.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdChangeReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeReset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeReset.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdChangeReset.Location = New System.Drawing.Point(488, 68)
        Me.cmdChangeReset.Name = "cmdChangeReset"
        Me.cmdChangeReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeReset.Size = New System.Drawing.Size(144, 21)
        Me.cmdChangeReset.TabIndex = 23
        Me.cmdChangeReset.Text = "Alle Zeilen zurücksetzen§01479§"
        Me.cmdChangeReset.UseVisualStyleBackColor = False
        '
        'cmdRangeRefresh
        '
        Me.cmdRangeRefresh.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdRangeRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRangeRefresh.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRangeRefresh.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdRangeRefresh.Location = New System.Drawing.Point(296, 68)
        Me.cmdRangeRefresh.Name = "cmdRangeRefresh"
        Me.cmdRangeRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRangeRefresh.Size = New System.Drawing.Size(176, 21)
        Me.cmdRangeRefresh.TabIndex = 21
        Me.cmdRangeRefresh.Text = "Werte aktualisieren§01480§"
        Me.cmdRangeRefresh.UseVisualStyleBackColor = False
        '
        'cmdResetFilter
        '
        Me.cmdResetFilter.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdResetFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResetFilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResetFilter.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdResetFilter.Location = New System.Drawing.Point(128, 68)
        Me.cmdResetFilter.Name = "cmdResetFilter"
        Me.cmdResetFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResetFilter.Size = New System.Drawing.Size(161, 21)
        Me.cmdResetFilter.TabIndex = 5
        Me.cmdResetFilter.Text = "Alle Zeilen zurücksetzen§01481§"
        Me.cmdResetFilter.UseVisualStyleBackColor = False
        '
        'f3dChange
        '
        Me.f3dChange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.f3dChange.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dChange.Controls.Add(Me.cmdChangeDouble)
        Me.f3dChange.Controls.Add(Me.cmdChangeApply)
        Me.f3dChange.Controls.Add(Me.cmdChangeDelete)
        Me.f3dChange.Controls.Add(Me.lblAction)
        Me.f3dChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dChange.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dChange.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dChange.Location = New System.Drawing.Point(16, 520)
        Me.f3dChange.Name = "f3dChange"
        Me.f3dChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dChange.Size = New System.Drawing.Size(624, 22)
        Me.f3dChange.TabIndex = 61
        '
        'cmdChangeApply
        '
        Me.cmdChangeApply.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdChangeApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeApply.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeApply.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdChangeApply.Location = New System.Drawing.Point(448, 0)
        Me.cmdChangeApply.Name = "cmdChangeApply"
        Me.cmdChangeApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeApply.Size = New System.Drawing.Size(168, 21)
        Me.cmdChangeApply.TabIndex = 37
        Me.cmdChangeApply.Text = "Neue Werte eintragen§01482§"
        Me.cmdChangeApply.UseVisualStyleBackColor = False
        '
        'cmdChangeDelete
        '
        Me.cmdChangeDelete.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdChangeDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeDelete.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdChangeDelete.Location = New System.Drawing.Point(256, 0)
        Me.cmdChangeDelete.Name = "cmdChangeDelete"
        Me.cmdChangeDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeDelete.Size = New System.Drawing.Size(184, 21)
        Me.cmdChangeDelete.TabIndex = 33
        Me.cmdChangeDelete.Text = "Vokabeln löschen§01483§"
        Me.cmdChangeDelete.UseVisualStyleBackColor = False
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAction.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblAction.Location = New System.Drawing.Point(0, 4)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAction.Size = New System.Drawing.Size(88, 14)
        Me.lblAction.TabIndex = 31
        Me.lblAction.Text = "Aktion:§01484§"
        '
        'lblBoole
        '
        Me.lblBoole.AutoSize = True
        Me.lblBoole.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblBoole.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBoole.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBoole.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblBoole.Location = New System.Drawing.Point(16, 16)
        Me.lblBoole.Name = "lblBoole"
        Me.lblBoole.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBoole.Size = New System.Drawing.Size(442, 14)
        Me.lblBoole.TabIndex = 34
        Me.lblBoole.Text = "Verknüpfung des Zwischenspeichers (x) mit der oben eingestellten Auswahl (y):§01485§"
        '
        'lblFilterHelp
        '
        Me.lblFilterHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilterHelp.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblFilterHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFilterHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterHelp.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblFilterHelp.Location = New System.Drawing.Point(16, 548)
        Me.lblFilterHelp.Name = "lblFilterHelp"
        Me.lblFilterHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFilterHelp.Size = New System.Drawing.Size(616, 28)
        Me.lblFilterHelp.TabIndex = 49
        '
        'cmdTutor
        '
        Me.cmdTutor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTutor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTutor.FlatAppearance.BorderSize = 0
        Me.cmdTutor.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTutor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTutor.Location = New System.Drawing.Point(16, 8)
        Me.cmdTutor.Name = "cmdTutor"
        Me.cmdTutor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTutor.Size = New System.Drawing.Size(96, 28)
        Me.cmdTutor.TabIndex = 138
        Me.cmdTutor.Text = "Tutor§01486§"
        Me.cmdTutor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTutor.UseVisualStyleBackColor = False
        '
        'cmdChapDir
        '
        Me.cmdChapDir.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChapDir.FlatAppearance.BorderSize = 0
        Me.cmdChapDir.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChapDir.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdChapDir.Location = New System.Drawing.Point(108, 8)
        Me.cmdChapDir.Name = "cmdChapDir"
        Me.cmdChapDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChapDir.Size = New System.Drawing.Size(176, 28)
        Me.cmdChapDir.TabIndex = 137
        Me.cmdChapDir.Text = "Kapitelauswahl§01487§"
        Me.cmdChapDir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdChapDir.UseVisualStyleBackColor = False
        '
        'cmdCrit
        '
        Me.cmdCrit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCrit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCrit.FlatAppearance.BorderSize = 0
        Me.cmdCrit.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCrit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCrit.Location = New System.Drawing.Point(280, 8)
        Me.cmdCrit.Name = "cmdCrit"
        Me.cmdCrit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCrit.Size = New System.Drawing.Size(192, 28)
        Me.cmdCrit.TabIndex = 136
        Me.cmdCrit.Text = "Datenbankauswahl§01488§"
        Me.cmdCrit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCrit.UseVisualStyleBackColor = False
        '
        'frmFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(681, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.f3dSel)
        Me.Controls.Add(Me.cmdChapDir)
        Me.Controls.Add(Me.cmdTutor)
        Me.Controls.Add(Me.cmdCrit)
        Me.Controls.Add(Me.cmdCheat)
        Me.Controls.Add(Me.f3dChapDir)
        Me.Controls.Add(Me.f3dCrit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-4, -4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFilter"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = " "
        Me.f3dSel.ResumeLayout(False)
        Me.f3dSel.PerformLayout()
        Me.f3dChapDir.ResumeLayout(False)
        Me.f3dChapDir.PerformLayout()
        Me.f3dFurtherFilter2.ResumeLayout(False)
        Me.f3dChapter.ResumeLayout(False)
        CType(Me.picChapDir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dFurtherFilter1.ResumeLayout(False)
        Me.f3dFurtherFilter1.PerformLayout()
        Me.f3dCrit.ResumeLayout(False)
        Me.f3dCrit.PerformLayout()
        CType(Me.dgvFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dChange.ResumeLayout(False)
        Me.f3dChange.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
