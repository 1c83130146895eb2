Partial Class frmTextFile
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form-Designer generierter Code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.tabText = New System.Windows.Forms.TabControl()
        Me.tpgCont = New System.Windows.Forms.TabPage()
        Me.lblLastText = New System.Windows.Forms.Label()
        Me.lblFirstText = New System.Windows.Forms.Label()
        Me.lblCont = New System.Windows.Forms.Label()
        Me.lblContInsert = New System.Windows.Forms.Label()
        Me.txtLast = New System.Windows.Forms.TextBox()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.cboCont = New System.Windows.Forms.ComboBox()
        Me.txtCont = New System.Windows.Forms.TextBox()
        Me.cmdTipp = New System.Windows.Forms.Button()
        Me.cmdStandard = New System.Windows.Forms.Button()
        Me.tpgSettings = New System.Windows.Forms.TabPage()
        Me.cboEncoding = New System.Windows.Forms.ComboBox()
        Me.lblEncoding = New System.Windows.Forms.Label()
        Me.f3dLoadMode = New System.Windows.Forms.Panel()
        Me.optOverwrite = New System.Windows.Forms.RadioButton()
        Me.optAppend = New System.Windows.Forms.RadioButton()
        Me.chkMedMark = New System.Windows.Forms.CheckBox()
        Me.chkShowMed = New System.Windows.Forms.CheckBox()
        Me.cboMedMarkStyle = New System.Windows.Forms.ComboBox()
        Me.cboMedStyle = New System.Windows.Forms.ComboBox()
        Me.cboGapMarkStyle = New System.Windows.Forms.ComboBox()
        Me.txtPreviewChar = New System.Windows.Forms.TextBox()
        Me.cboGapStyle = New System.Windows.Forms.ComboBox()
        Me.chkUseSep = New System.Windows.Forms.CheckBox()
        Me.chkGapMark = New System.Windows.Forms.CheckBox()
        Me.f3dShowAdd = New System.Windows.Forms.Panel()
        Me._chkShowAdd_1 = New System.Windows.Forms.CheckBox()
        Me._chkShowAdd_2 = New System.Windows.Forms.CheckBox()
        Me._chkShowAdd_3 = New System.Windows.Forms.CheckBox()
        Me._chkShowAdd_0 = New System.Windows.Forms.CheckBox()
        Me.chkGapLen = New System.Windows.Forms.CheckBox()
        Me.txtNum = New System.Windows.Forms.TextBox()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblPreviewChar = New System.Windows.Forms.Label()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.lblGapStyle = New System.Windows.Forms.Label()
        Me.lblNumCapt = New System.Windows.Forms.Label()
        Me.lblStatusCapt = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblLoadHead = New System.Windows.Forms.Label()
        Me.lblSaveHead = New System.Windows.Forms.Label()
        Me.chkShowAdd = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.tabText.SuspendLayout()
        Me.tpgCont.SuspendLayout()
        Me.tpgSettings.SuspendLayout()
        Me.f3dLoadMode.SuspendLayout()
        Me.f3dShowAdd.SuspendLayout()
        CType(Me.chkShowAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPreview
        '
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPreview.Location = New System.Drawing.Point(304, 432)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreview.Size = New System.Drawing.Size(64, 26)
        Me.cmdPreview.TabIndex = 54
        Me.cmdPreview.Text = "V&orschau der Textdatei auf dem Bildschirm anzeigen§03354§"
        Me.cmdPreview.UseVisualStyleBackColor = False
        Me.cmdPreview.Visible = False
        '
        'tabText
        '
        Me.tabText.Controls.Add(Me.tpgCont)
        Me.tabText.Controls.Add(Me.tpgSettings)
        Me.tabText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabText.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabText.Location = New System.Drawing.Point(16, 64)
        Me.tabText.Name = "tabText"
        Me.tabText.SelectedIndex = 1
        Me.tabText.Size = New System.Drawing.Size(480, 369)
        Me.tabText.TabIndex = 0
        '
        'tpgCont
        '
        Me.tpgCont.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgCont.Controls.Add(Me.lblContInsert)
        Me.tpgCont.Controls.Add(Me.lblLastText)
        Me.tpgCont.Controls.Add(Me.lblFirstText)
        Me.tpgCont.Controls.Add(Me.lblCont)
        Me.tpgCont.Controls.Add(Me.txtLast)
        Me.tpgCont.Controls.Add(Me.txtFirst)
        Me.tpgCont.Controls.Add(Me.cboCont)
        Me.tpgCont.Controls.Add(Me.txtCont)
        Me.tpgCont.Controls.Add(Me.cmdTipp)
        Me.tpgCont.Controls.Add(Me.cmdStandard)
        Me.tpgCont.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgCont.Location = New System.Drawing.Point(4, 22)
        Me.tpgCont.Name = "tpgCont"
        Me.tpgCont.Size = New System.Drawing.Size(472, 343)
        Me.tpgCont.TabIndex = 1
        Me.tpgCont.Text = "&Aufbau§03355§"
        '
        'lblLastText
        '
        Me.lblLastText.AutoSize = True
        Me.lblLastText.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblLastText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastText.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLastText.Location = New System.Drawing.Point(16, 264)
        Me.lblLastText.Name = "lblLastText"
        Me.lblLastText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastText.Size = New System.Drawing.Size(197, 16)
        Me.lblLastText.TabIndex = 16
        Me.lblLastText.Text = "Abschließender Te&xt:§03356§"
        '
        'lblFirstText
        '
        Me.lblFirstText.AutoSize = True
        Me.lblFirstText.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblFirstText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstText.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblFirstText.Location = New System.Drawing.Point(16, 16)
        Me.lblFirstText.Name = "lblFirstText"
        Me.lblFirstText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstText.Size = New System.Drawing.Size(181, 16)
        Me.lblFirstText.TabIndex = 10
        Me.lblFirstText.Text = "&Vorlaufender Text:§03357§"
        '
        'lblCont
        '
        Me.lblCont.AutoSize = True
        Me.lblCont.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCont.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCont.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCont.Location = New System.Drawing.Point(16, 96)
        Me.lblCont.Name = "lblCont"
        Me.lblCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCont.Size = New System.Drawing.Size(123, 16)
        Me.lblCont.TabIndex = 14
        Me.lblCont.Text = "&Hauptteil:§03358§"
        '
        'lblContInsert
        '
        Me.lblContInsert.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblContInsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContInsert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContInsert.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblContInsert.Location = New System.Drawing.Point(192, 96)
        Me.lblContInsert.Name = "lblContInsert"
        Me.lblContInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContInsert.Size = New System.Drawing.Size(113, 17)
        Me.lblContInsert.TabIndex = 12
        Me.lblContInsert.Text = "Element e&infügen:§03359§"
        Me.lblContInsert.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLast
        '
        Me.txtLast.AcceptsReturn = True
        Me.txtLast.BackColor = System.Drawing.SystemColors.Window
        Me.txtLast.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLast.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLast.Location = New System.Drawing.Point(16, 288)
        Me.txtLast.MaxLength = 0
        Me.txtLast.Multiline = True
        Me.txtLast.Name = "txtLast"
        Me.txtLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLast.Size = New System.Drawing.Size(440, 35)
        Me.txtLast.TabIndex = 17
        '
        'txtFirst
        '
        Me.txtFirst.AcceptsReturn = True
        Me.txtFirst.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirst.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirst.Location = New System.Drawing.Point(16, 40)
        Me.txtFirst.MaxLength = 0
        Me.txtFirst.Multiline = True
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirst.Size = New System.Drawing.Size(440, 35)
        Me.txtFirst.TabIndex = 11
        '
        'cboCont
        '
        Me.cboCont.BackColor = System.Drawing.SystemColors.Window
        Me.cboCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCont.FormattingEnabled = True
        Me.cboCont.Location = New System.Drawing.Point(312, 94)
        Me.cboCont.Name = "cboCont"
        Me.cboCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCont.Size = New System.Drawing.Size(145, 22)
        Me.cboCont.TabIndex = 13
        '
        'txtCont
        '
        Me.txtCont.AcceptsReturn = True
        Me.txtCont.BackColor = System.Drawing.SystemColors.Window
        Me.txtCont.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCont.HideSelection = False
        Me.txtCont.Location = New System.Drawing.Point(16, 120)
        Me.txtCont.MaxLength = 0
        Me.txtCont.Multiline = True
        Me.txtCont.Name = "txtCont"
        Me.txtCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCont.Size = New System.Drawing.Size(440, 128)
        Me.txtCont.TabIndex = 15
        '
        'cmdTipp
        '
        Me.cmdTipp.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdTipp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTipp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTipp.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdTipp.Location = New System.Drawing.Point(264, 8)
        Me.cmdTipp.Name = "cmdTipp"
        Me.cmdTipp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTipp.Size = New System.Drawing.Size(48, 25)
        Me.cmdTipp.TabIndex = 8
        Me.cmdTipp.Text = "&Tipp§03360§"
        Me.cmdTipp.UseVisualStyleBackColor = False
        Me.cmdTipp.Visible = False
        '
        'cmdStandard
        '
        Me.cmdStandard.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStandard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStandard.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdStandard.Location = New System.Drawing.Point(312, 8)
        Me.cmdStandard.Name = "cmdStandard"
        Me.cmdStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStandard.Size = New System.Drawing.Size(145, 25)
        Me.cmdStandard.TabIndex = 9
        Me.cmdStandard.Text = "&Standardeinstellungen§03361§"
        Me.cmdStandard.UseVisualStyleBackColor = False
        '
        'tpgSettings
        '
        Me.tpgSettings.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgSettings.Controls.Add(Me.lblPreviewChar)
        Me.tpgSettings.Controls.Add(Me.cboEncoding)
        Me.tpgSettings.Controls.Add(Me.txtPreviewChar)
        Me.tpgSettings.Controls.Add(Me.f3dLoadMode)
        Me.tpgSettings.Controls.Add(Me.cboGapStyle)
        Me.tpgSettings.Controls.Add(Me.txtNum)
        Me.tpgSettings.Controls.Add(Me.cboMedMarkStyle)
        Me.tpgSettings.Controls.Add(Me.cboMedStyle)
        Me.tpgSettings.Controls.Add(Me.cboGapMarkStyle)
        Me.tpgSettings.Controls.Add(Me.f3dShowAdd)
        Me.tpgSettings.Controls.Add(Me.lblEncoding)
        Me.tpgSettings.Controls.Add(Me.chkMedMark)
        Me.tpgSettings.Controls.Add(Me.chkShowMed)
        Me.tpgSettings.Controls.Add(Me.chkUseSep)
        Me.tpgSettings.Controls.Add(Me.chkGapMark)
        Me.tpgSettings.Controls.Add(Me._chkShowAdd_0)
        Me.tpgSettings.Controls.Add(Me.chkGapLen)
        Me.tpgSettings.Controls.Add(Me.lblWarning)
        Me.tpgSettings.Controls.Add(Me.lblPreview)
        Me.tpgSettings.Controls.Add(Me.lblGapStyle)
        Me.tpgSettings.Controls.Add(Me.lblNumCapt)
        Me.tpgSettings.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgSettings.Location = New System.Drawing.Point(4, 22)
        Me.tpgSettings.Name = "tpgSettings"
        Me.tpgSettings.Size = New System.Drawing.Size(472, 343)
        Me.tpgSettings.TabIndex = 2
        Me.tpgSettings.Text = "&Einstellungen§03362§"
        '
        'cboEncoding
        '
        Me.cboEncoding.BackColor = System.Drawing.SystemColors.Window
        Me.cboEncoding.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEncoding.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEncoding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEncoding.FormattingEnabled = True
        Me.cboEncoding.Location = New System.Drawing.Point(208, 312)
        Me.cboEncoding.Name = "cboEncoding"
        Me.cboEncoding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEncoding.Size = New System.Drawing.Size(161, 22)
        Me.cboEncoding.TabIndex = 58
        '
        'lblEncoding
        '
        Me.lblEncoding.AutoSize = True
        Me.lblEncoding.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblEncoding.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEncoding.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncoding.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblEncoding.Location = New System.Drawing.Point(16, 312)
        Me.lblEncoding.Name = "lblEncoding"
        Me.lblEncoding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEncoding.Size = New System.Drawing.Size(137, 14)
        Me.lblEncoding.TabIndex = 57
        Me.lblEncoding.Text = "Codierung der Textdatei:§03363§"
        '
        'f3dLoadMode
        '
        Me.f3dLoadMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.f3dLoadMode.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dLoadMode.Controls.Add(Me.optOverwrite)
        Me.f3dLoadMode.Controls.Add(Me.optAppend)
        Me.f3dLoadMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dLoadMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dLoadMode.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dLoadMode.Location = New System.Drawing.Point(8, 8)
        Me.f3dLoadMode.Name = "f3dLoadMode"
        Me.f3dLoadMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dLoadMode.Size = New System.Drawing.Size(456, 49)
        Me.f3dLoadMode.TabIndex = 51
        '
        'optOverwrite
        '
        Me.optOverwrite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optOverwrite.AutoSize = True
        Me.optOverwrite.BackColor = System.Drawing.SystemColors.Highlight
        Me.optOverwrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOverwrite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOverwrite.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.optOverwrite.Location = New System.Drawing.Point(8, 32)
        Me.optOverwrite.Name = "optOverwrite"
        Me.optOverwrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOverwrite.Size = New System.Drawing.Size(265, 18)
        Me.optOverwrite.TabIndex = 20
        Me.optOverwrite.Text = "In &bestehende Vokabeln hineinschreiben§03364§"
        Me.optOverwrite.UseVisualStyleBackColor = False
        '
        'optAppend
        '
        Me.optAppend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAppend.AutoSize = True
        Me.optAppend.BackColor = System.Drawing.SystemColors.Highlight
        Me.optAppend.Checked = True
        Me.optAppend.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAppend.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAppend.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.optAppend.Location = New System.Drawing.Point(8, 8)
        Me.optAppend.Name = "optAppend"
        Me.optAppend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAppend.Size = New System.Drawing.Size(297, 18)
        Me.optAppend.TabIndex = 18
        Me.optAppend.TabStop = True
        Me.optAppend.Text = "&Neue Vokabeln an bestehende Liste anhängen§03365§"
        Me.optAppend.UseVisualStyleBackColor = False
        '
        'chkMedMark
        '
        Me.chkMedMark.AutoSize = True
        Me.chkMedMark.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkMedMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMedMark.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMedMark.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkMedMark.Location = New System.Drawing.Point(16, 112)
        Me.chkMedMark.Name = "chkMedMark"
        Me.chkMedMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMedMark.Size = New System.Drawing.Size(230, 18)
        Me.chkMedMark.TabIndex = 26
        Me.chkMedMark.Text = "Markierung der Media-&Verweise:§03366§"
        Me.chkMedMark.UseVisualStyleBackColor = False
        '
        'chkShowMed
        '
        Me.chkShowMed.AutoSize = True
        Me.chkShowMed.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkShowMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowMed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowMed.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowMed.Location = New System.Drawing.Point(16, 88)
        Me.chkShowMed.Name = "chkShowMed"
        Me.chkShowMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowMed.Size = New System.Drawing.Size(154, 18)
        Me.chkShowMed.TabIndex = 24
        Me.chkShowMed.Text = "&Media-Verweise:§03367§"
        Me.chkShowMed.UseVisualStyleBackColor = False
        '
        'cboMedMarkStyle
        '
        Me.cboMedMarkStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboMedMarkStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMedMarkStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMedMarkStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMedMarkStyle.FormattingEnabled = True
        Me.cboMedMarkStyle.Location = New System.Drawing.Point(208, 110)
        Me.cboMedMarkStyle.Name = "cboMedMarkStyle"
        Me.cboMedMarkStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMedMarkStyle.Size = New System.Drawing.Size(161, 22)
        Me.cboMedMarkStyle.TabIndex = 27
        Me.cboMedMarkStyle.Text = "cboMedMarkStyle"
        '
        'cboMedStyle
        '
        Me.cboMedStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboMedStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMedStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMedStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMedStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMedStyle.FormattingEnabled = True
        Me.cboMedStyle.Location = New System.Drawing.Point(208, 86)
        Me.cboMedStyle.Name = "cboMedStyle"
        Me.cboMedStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMedStyle.Size = New System.Drawing.Size(161, 22)
        Me.cboMedStyle.TabIndex = 25
        Me.cboMedStyle.Visible = False
        '
        'cboGapMarkStyle
        '
        Me.cboGapMarkStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboGapMarkStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGapMarkStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGapMarkStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGapMarkStyle.FormattingEnabled = True
        Me.cboGapMarkStyle.Location = New System.Drawing.Point(208, 62)
        Me.cboGapMarkStyle.Name = "cboGapMarkStyle"
        Me.cboGapMarkStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGapMarkStyle.Size = New System.Drawing.Size(161, 22)
        Me.cboGapMarkStyle.TabIndex = 23
        Me.cboGapMarkStyle.Text = "cboGapMarkStyle"
        '
        'txtPreviewChar
        '
        Me.txtPreviewChar.AcceptsReturn = True
        Me.txtPreviewChar.BackColor = System.Drawing.SystemColors.Window
        Me.txtPreviewChar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPreviewChar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviewChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPreviewChar.Location = New System.Drawing.Point(208, 284)
        Me.txtPreviewChar.MaxLength = 0
        Me.txtPreviewChar.Name = "txtPreviewChar"
        Me.txtPreviewChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPreviewChar.Size = New System.Drawing.Size(57, 20)
        Me.txtPreviewChar.TabIndex = 36
        Me.txtPreviewChar.Text = "1000"
        Me.txtPreviewChar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboGapStyle
        '
        Me.cboGapStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboGapStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGapStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGapStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGapStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGapStyle.FormattingEnabled = True
        Me.cboGapStyle.Location = New System.Drawing.Point(208, 38)
        Me.cboGapStyle.Name = "cboGapStyle"
        Me.cboGapStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGapStyle.Size = New System.Drawing.Size(161, 22)
        Me.cboGapStyle.TabIndex = 21
        '
        'chkUseSep
        '
        Me.chkUseSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUseSep.AutoSize = True
        Me.chkUseSep.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkUseSep.Checked = True
        Me.chkUseSep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseSep.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseSep.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSep.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkUseSep.Location = New System.Drawing.Point(16, 216)
        Me.chkUseSep.Name = "chkUseSep"
        Me.chkUseSep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseSep.Size = New System.Drawing.Size(338, 18)
        Me.chkUseSep.TabIndex = 34
        Me.chkUseSep.Text = "Stichwörter sind durch &Kommata und Semikola getrennt§03368§"
        Me.chkUseSep.UseVisualStyleBackColor = False
        '
        'chkGapMark
        '
        Me.chkGapMark.AutoSize = True
        Me.chkGapMark.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkGapMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGapMark.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGapMark.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkGapMark.Location = New System.Drawing.Point(16, 64)
        Me.chkGapMark.Name = "chkGapMark"
        Me.chkGapMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGapMark.Size = New System.Drawing.Size(184, 18)
        Me.chkGapMark.TabIndex = 22
        Me.chkGapMark.Text = "Markierung der Lüc&ken:§03369§"
        Me.chkGapMark.UseVisualStyleBackColor = False
        '
        'f3dShowAdd
        '
        Me.f3dShowAdd.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dShowAdd.Controls.Add(Me._chkShowAdd_1)
        Me.f3dShowAdd.Controls.Add(Me._chkShowAdd_2)
        Me.f3dShowAdd.Controls.Add(Me._chkShowAdd_3)
        Me.f3dShowAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dShowAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dShowAdd.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dShowAdd.Location = New System.Drawing.Point(192, 136)
        Me.f3dShowAdd.Name = "f3dShowAdd"
        Me.f3dShowAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dShowAdd.Size = New System.Drawing.Size(240, 56)
        Me.f3dShowAdd.TabIndex = 33
        Me.f3dShowAdd.Visible = False
        '
        '_chkShowAdd_1
        '
        Me._chkShowAdd_1.AutoSize = True
        Me._chkShowAdd_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._chkShowAdd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShowAdd_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShowAdd_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowAdd.SetIndex(Me._chkShowAdd_1, CType(1, Short))
        Me._chkShowAdd_1.Location = New System.Drawing.Point(16, 0)
        Me._chkShowAdd_1.Name = "_chkShowAdd_1"
        Me._chkShowAdd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShowAdd_1.Size = New System.Drawing.Size(170, 18)
        Me._chkShowAdd_1.TabIndex = 29
        Me._chkShowAdd_1.Text = "&Richtige Alternativen§03370§"
        Me._chkShowAdd_1.UseVisualStyleBackColor = False
        '
        '_chkShowAdd_2
        '
        Me._chkShowAdd_2.AutoSize = True
        Me._chkShowAdd_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._chkShowAdd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShowAdd_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShowAdd_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowAdd.SetIndex(Me._chkShowAdd_2, CType(2, Short))
        Me._chkShowAdd_2.Location = New System.Drawing.Point(16, 16)
        Me._chkShowAdd_2.Name = "_chkShowAdd_2"
        Me._chkShowAdd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShowAdd_2.Size = New System.Drawing.Size(170, 18)
        Me._chkShowAdd_2.TabIndex = 30
        Me._chkShowAdd_2.Text = "&Falsche Alternativen§03371§"
        Me._chkShowAdd_2.UseVisualStyleBackColor = False
        '
        '_chkShowAdd_3
        '
        Me._chkShowAdd_3.AutoSize = True
        Me._chkShowAdd_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._chkShowAdd_3.Checked = True
        Me._chkShowAdd_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkShowAdd_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShowAdd_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShowAdd_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowAdd.SetIndex(Me._chkShowAdd_3, CType(3, Short))
        Me._chkShowAdd_3.Location = New System.Drawing.Point(16, 32)
        Me._chkShowAdd_3.Name = "_chkShowAdd_3"
        Me._chkShowAdd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShowAdd_3.Size = New System.Drawing.Size(120, 18)
        Me._chkShowAdd_3.TabIndex = 31
        Me._chkShowAdd_3.Text = "&Lernhilfen§03372§"
        Me._chkShowAdd_3.UseVisualStyleBackColor = False
        '
        '_chkShowAdd_0
        '
        Me._chkShowAdd_0.AutoSize = True
        Me._chkShowAdd_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._chkShowAdd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkShowAdd_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkShowAdd_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkShowAdd.SetIndex(Me._chkShowAdd_0, CType(0, Short))
        Me._chkShowAdd_0.Location = New System.Drawing.Point(16, 136)
        Me._chkShowAdd_0.Name = "_chkShowAdd_0"
        Me._chkShowAdd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkShowAdd_0.Size = New System.Drawing.Size(173, 18)
        Me._chkShowAdd_0.TabIndex = 28
        Me._chkShowAdd_0.Text = "&Zusatzinformationen:§03373§"
        Me._chkShowAdd_0.UseVisualStyleBackColor = False
        '
        'chkGapLen
        '
        Me.chkGapLen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkGapLen.AutoSize = True
        Me.chkGapLen.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkGapLen.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGapLen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGapLen.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkGapLen.Location = New System.Drawing.Point(16, 192)
        Me.chkGapLen.Name = "chkGapLen"
        Me.chkGapLen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGapLen.Size = New System.Drawing.Size(379, 18)
        Me.chkGapLen.TabIndex = 32
        Me.chkGapLen.Text = "L&ücken: Anzahl der Unterstriche oder Punkte = Buchstabenzahl§03374§"
        Me.chkGapLen.UseVisualStyleBackColor = False
        '
        'txtNum
        '
        Me.txtNum.AcceptsReturn = True
        Me.txtNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNum.Location = New System.Drawing.Point(192, 14)
        Me.txtNum.MaxLength = 0
        Me.txtNum.Name = "txtNum"
        Me.txtNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNum.Size = New System.Drawing.Size(41, 20)
        Me.txtNum.TabIndex = 19
        Me.txtNum.Text = "1"
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.White
        Me.lblWarning.Location = New System.Drawing.Point(16, 240)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning.Size = New System.Drawing.Size(440, 40)
        Me.lblWarning.TabIndex = 56
        Me.lblWarning.Text = "#"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblWarning.Visible = False
        '
        'lblPreviewChar
        '
        Me.lblPreviewChar.AutoSize = True
        Me.lblPreviewChar.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPreviewChar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPreviewChar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviewChar.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblPreviewChar.Location = New System.Drawing.Point(280, 288)
        Me.lblPreviewChar.Name = "lblPreviewChar"
        Me.lblPreviewChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPreviewChar.Size = New System.Drawing.Size(91, 14)
        Me.lblPreviewChar.TabIndex = 37
        Me.lblPreviewChar.Text = "Zeichen§03375§"
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreview.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblPreview.Location = New System.Drawing.Point(16, 288)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPreview.Size = New System.Drawing.Size(155, 14)
        Me.lblPreview.TabIndex = 35
        Me.lblPreview.Text = "Länge der Vorschau:§03376§"
        '
        'lblGapStyle
        '
        Me.lblGapStyle.AutoSize = True
        Me.lblGapStyle.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblGapStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGapStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapStyle.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblGapStyle.Location = New System.Drawing.Point(16, 40)
        Me.lblGapStyle.Name = "lblGapStyle"
        Me.lblGapStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGapStyle.Size = New System.Drawing.Size(137, 14)
        Me.lblGapStyle.TabIndex = 53
        Me.lblGapStyle.Text = "Inhalt der Lücken:§03377§"
        '
        'lblNumCapt
        '
        Me.lblNumCapt.AutoSize = True
        Me.lblNumCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblNumCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumCapt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblNumCapt.Location = New System.Drawing.Point(16, 16)
        Me.lblNumCapt.Name = "lblNumCapt"
        Me.lblNumCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumCapt.Size = New System.Drawing.Size(178, 14)
        Me.lblNumCapt.TabIndex = 52
        Me.lblNumCapt.Text = "Nummerierung starten bei:§03378§"
        '
        'lblStatusCapt
        '
        Me.lblStatusCapt.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatusCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusCapt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusCapt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatusCapt.Location = New System.Drawing.Point(24, 432)
        Me.lblStatusCapt.Name = "lblStatusCapt"
        Me.lblStatusCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusCapt.Size = New System.Drawing.Size(305, 17)
        Me.lblStatusCapt.TabIndex = 46
        Me.lblStatusCapt.Text = "Vokabeln§03379§"
        Me.lblStatusCapt.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(328, 432)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(65, 19)
        Me.lblStatus.TabIndex = 47
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStatus.Visible = False
        '
        'lblLoadHead
        '
        Me.lblLoadHead.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadHead.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadHead.Location = New System.Drawing.Point(16, 16)
        Me.lblLoadHead.Name = "lblLoadHead"
        Me.lblLoadHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadHead.Size = New System.Drawing.Size(480, 41)
        Me.lblLoadHead.TabIndex = 49
        Me.lblLoadHead.Text = "Bitte geben Sie den Aufbau der Textdatei an. Klicken Sie anschließend auf das Dis" & _
            "ketten-Symbol, um die Datei zu laden.§03380§"
        '
        'lblSaveHead
        '
        Me.lblSaveHead.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaveHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveHead.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveHead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveHead.Location = New System.Drawing.Point(16, 16)
        Me.lblSaveHead.Name = "lblSaveHead"
        Me.lblSaveHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveHead.Size = New System.Drawing.Size(472, 41)
        Me.lblSaveHead.TabIndex = 48
        Me.lblSaveHead.Text = "Bitte geben Sie ein, wie die Textdatei aufgebaut sein soll und klicken Sie auf da" & _
            "s Disketten-Symbol, um die Datei zu speichern.§03381§"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(368, 432)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(64, 26)
        Me.cmdOK.TabIndex = 146
        Me.cmdOK.Text = "&Weiter§03382§"
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(432, 432)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(64, 26)
        Me.cmdCancel.TabIndex = 145
        Me.cmdCancel.Text = "&Schließen§03383§"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        'frmTextFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(512, 454)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.tabText)
        Me.Controls.Add(Me.lblStatusCapt)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblLoadHead)
        Me.Controls.Add(Me.lblSaveHead)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-4, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTextFile"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Vokabeln als Textdatei speichern§03384§"
        Me.tabText.ResumeLayout(False)
        Me.tpgCont.ResumeLayout(False)
        Me.tpgCont.PerformLayout()
        Me.tpgSettings.ResumeLayout(False)
        Me.tpgSettings.PerformLayout()
        Me.f3dLoadMode.ResumeLayout(False)
        Me.f3dLoadMode.PerformLayout()
        Me.f3dShowAdd.ResumeLayout(False)
        Me.f3dShowAdd.PerformLayout()
        CType(Me.chkShowAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
