Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDBEdit))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHeightSmaller = New System.Windows.Forms.Button
        Me.cmdShow = New System.Windows.Forms.Button
        Me.cmdDisplaySmaller = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdPrev = New System.Windows.Forms.Button
        Me.cmdHeightNormal = New System.Windows.Forms.Button
        Me.cmdHeightLarger = New System.Windows.Forms.Button
        Me.cmdDisplayNormal = New System.Windows.Forms.Button
        Me.cmdDisplayLarger = New System.Windows.Forms.Button
        Me.txtVokLines = New System.Windows.Forms.TextBox
        Me.txtAddLines = New System.Windows.Forms.TextBox
        Me.txtTabLines = New System.Windows.Forms.TextBox
        Me.cmdRemoveLine = New System.Windows.Forms.Button
        Me.cmdRemoveGap = New System.Windows.Forms.Button
        Me.cmdTable = New System.Windows.Forms.Button
        Me.cmdAddSort = New System.Windows.Forms.Button
        Me.cmdDeleteEntry = New System.Windows.Forms.Button
        Me.cmdAddLine = New System.Windows.Forms.Button
        Me.cmdAddGap = New System.Windows.Forms.Button
        Me.cmdAddEntry = New System.Windows.Forms.Button
        Me.cmdDict = New System.Windows.Forms.Button
        Me.cmdMed0 = New System.Windows.Forms.Button
        Me.cmdChange = New System.Windows.Forms.Button
        Me.cmdFilter = New System.Windows.Forms.Button
        Me.cmdSort = New System.Windows.Forms.Button
        Me.cmdView = New System.Windows.Forms.Button
        Me.chkApplyFilter = New System.Windows.Forms.CheckBox
        Me.tabEdit = New System.Windows.Forms.TabControl
        Me.tpgTable = New System.Windows.Forms.TabPage
        Me.dgvVoc = New System.Windows.Forms.DataGridView
        Me.dgvCat_1 = New System.Windows.Forms.DataGridView
        Me.dgvCat_2 = New System.Windows.Forms.DataGridView
        Me.dgvCat_3 = New System.Windows.Forms.DataGridView
        Me.cboCatTable_3 = New System.Windows.Forms.ComboBox
        Me.cboCatTable_2 = New System.Windows.Forms.ComboBox
        Me.cboCatTable_1 = New System.Windows.Forms.ComboBox
        Me.tpgEntry = New System.Windows.Forms.TabPage
        Me.lblEntry = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.lblGap = New System.Windows.Forms.Label
        Me.f3dEdit = New System.Windows.Forms.Panel
        Me.picSpecialChar = New System.Windows.Forms.PictureBox
        Me.cboStyle = New System.Windows.Forms.ComboBox
        Me.lblNum = New System.Windows.Forms.Label
        Me.vsbNum = New System.Windows.Forms.VScrollBar
        Me.f3dVok2 = New System.Windows.Forms.Panel
        Me.rtfVok_2_1 = New System.Windows.Forms.RichTextBox
        Me.vsbVok2 = New System.Windows.Forms.VScrollBar
        Me.txtVokSep_2_1 = New System.Windows.Forms.TextBox
        Me.lblVok_2_1 = New System.Windows.Forms.Label
        Me.lblVok2Capt = New System.Windows.Forms.Label
        Me.f3dVok1 = New System.Windows.Forms.Panel
        Me.rtfVok_1_1 = New System.Windows.Forms.RichTextBox
        Me.vsbVok1 = New System.Windows.Forms.VScrollBar
        Me.txtVokSep_1_1 = New System.Windows.Forms.TextBox
        Me.lblVok_1_1 = New System.Windows.Forms.Label
        Me.lblVok1Capt = New System.Windows.Forms.Label
        Me.chkEmpty = New System.Windows.Forms.CheckBox
        Me.f3dAdd1 = New System.Windows.Forms.Panel
        Me.rtfAdd_1_1 = New System.Windows.Forms.RichTextBox
        Me.txtAddSep_1_1 = New System.Windows.Forms.TextBox
        Me.vsbAdd1 = New System.Windows.Forms.VScrollBar
        Me.hsbAdd1 = New System.Windows.Forms.HScrollBar
        Me.lblAdd_1_1 = New System.Windows.Forms.Label
        Me.lblAdd1Num = New System.Windows.Forms.Label
        Me.lblAdd1Capt = New System.Windows.Forms.Label
        Me.f3dAdd2 = New System.Windows.Forms.Panel
        Me.rtfAdd_2_1 = New System.Windows.Forms.RichTextBox
        Me.vsbAdd2 = New System.Windows.Forms.VScrollBar
        Me.txtAddSep_2_1 = New System.Windows.Forms.TextBox
        Me.hsbAdd2 = New System.Windows.Forms.HScrollBar
        Me.lblAdd_2_1 = New System.Windows.Forms.Label
        Me.lblAdd2Num = New System.Windows.Forms.Label
        Me.lblAdd2Capt = New System.Windows.Forms.Label
        Me.f3dMed1 = New System.Windows.Forms.Panel
        Me.lblMedIcon_1_4 = New System.Windows.Forms.Label
        Me.imlMedia = New System.Windows.Forms.ImageList(Me.components)
        Me.lblMedIcon_1_3 = New System.Windows.Forms.Label
        Me.lblMedIcon_1_2 = New System.Windows.Forms.Label
        Me.lblMedIcon_1_1 = New System.Windows.Forms.Label
        Me.lblMedIcon_1_0 = New System.Windows.Forms.Label
        Me.cmdMed1 = New System.Windows.Forms.Button
        Me.txtMed_1_4 = New System.Windows.Forms.TextBox
        Me.txtMed_1_0 = New System.Windows.Forms.TextBox
        Me.hsbMed1 = New System.Windows.Forms.HScrollBar
        Me.vsbMed1 = New System.Windows.Forms.VScrollBar
        Me.txtMed_1_1 = New System.Windows.Forms.TextBox
        Me.txtMed_1_2 = New System.Windows.Forms.TextBox
        Me.txtMed_1_3 = New System.Windows.Forms.TextBox
        Me.lblMed1Num = New System.Windows.Forms.Label
        Me.lblMed1Capt = New System.Windows.Forms.Label
        Me.f3dMed2 = New System.Windows.Forms.Panel
        Me.lblMedIcon_2_4 = New System.Windows.Forms.Label
        Me.lblMedIcon_2_3 = New System.Windows.Forms.Label
        Me.lblMedIcon_2_2 = New System.Windows.Forms.Label
        Me.lblMedIcon_2_1 = New System.Windows.Forms.Label
        Me.lblMedIcon_2_0 = New System.Windows.Forms.Label
        Me.cmdMed2 = New System.Windows.Forms.Button
        Me.txtMed_2_4 = New System.Windows.Forms.TextBox
        Me.txtMed_2_0 = New System.Windows.Forms.TextBox
        Me.txtMed_2_1 = New System.Windows.Forms.TextBox
        Me.txtMed_2_2 = New System.Windows.Forms.TextBox
        Me.txtMed_2_3 = New System.Windows.Forms.TextBox
        Me.hsbMed2 = New System.Windows.Forms.HScrollBar
        Me.vsbMed2 = New System.Windows.Forms.VScrollBar
        Me.lblMed2Num = New System.Windows.Forms.Label
        Me.lblMed2Capt = New System.Windows.Forms.Label
        Me.f3dView1 = New System.Windows.Forms.Panel
        Me.vsbView_1 = New System.Windows.Forms.VScrollBar
        Me.picView_1 = New System.Windows.Forms.PictureBox
        Me.lblView1Capt = New System.Windows.Forms.Label
        Me.f3dView2 = New System.Windows.Forms.Panel
        Me.vsbView_2 = New System.Windows.Forms.VScrollBar
        Me.picView_2 = New System.Windows.Forms.PictureBox
        Me.lblView2Capt = New System.Windows.Forms.Label
        Me.f3dTab = New System.Windows.Forms.Panel
        Me.cboCatEntry_1 = New System.Windows.Forms.ComboBox
        Me.cboCatField_1 = New System.Windows.Forms.ComboBox
        Me.lblTabCapt = New System.Windows.Forms.Label
        Me.f3dSearch = New System.Windows.Forms.Panel
        Me.chkSearchFullWord = New System.Windows.Forms.CheckBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cboSpecialChar = New System.Windows.Forms.ComboBox
        Me.chkSearchCase = New System.Windows.Forms.CheckBox
        Me.f3dSearchOpt = New System.Windows.Forms.Panel
        Me.chkSearchLang_1 = New System.Windows.Forms.CheckBox
        Me.chkSearchLang_2 = New System.Windows.Forms.CheckBox
        Me.chkSearchTab = New System.Windows.Forms.CheckBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdReplace = New System.Windows.Forms.Button
        Me.chkSearchMed = New System.Windows.Forms.CheckBox
        Me.chkSearchAdd = New System.Windows.Forms.CheckBox
        Me.chkSearchPhr = New System.Windows.Forms.CheckBox
        Me.chkSearchWrd = New System.Windows.Forms.CheckBox
        Me.cmdReplaceAll = New System.Windows.Forms.Button
        Me.lblSearchPos = New System.Windows.Forms.Label
        Me.cboSearchDirec = New System.Windows.Forms.ComboBox
        Me.cboSearchFont = New System.Windows.Forms.ComboBox
        Me.cboReplaceFont = New System.Windows.Forms.ComboBox
        Me.txtReplace = New System.Windows.Forms.TextBox
        Me.lblSearchFor = New System.Windows.Forms.Label
        Me.lblReplace = New System.Windows.Forms.Label
        Me.lblShpBorders = New System.Windows.Forms.Label
        Me.chkAutoComma = New System.Windows.Forms.CheckBox
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblDisplay = New System.Windows.Forms.Label
        Me.chkSearch = New System.Windows.Forms.CheckBox
        Me.chkMed1 = New System.Windows.Forms.CheckBox
        Me.chkAdd1 = New System.Windows.Forms.CheckBox
        Me.chkVok1 = New System.Windows.Forms.CheckBox
        Me.chkTab = New System.Windows.Forms.CheckBox
        Me.chkView1 = New System.Windows.Forms.CheckBox
        Me.lblShpVis = New System.Windows.Forms.Label
        Me.mnsMain = New System.Windows.Forms.MenuStrip
        Me.mmuStructure = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSort = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuFilter = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepChange = New System.Windows.Forms.ToolStripSeparator
        Me.mmuChange = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuTwins = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepOK = New System.Windows.Forms.ToolStripSeparator
        Me.mmuCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuOK = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepZHebrew = New System.Windows.Forms.ToolStripSeparator
        Me.mmuZWav = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZSHebrewToBwHebb = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZSGreekToBwGrkl = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZGreekToBwGrkl = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepZKeyInfo = New System.Windows.Forms.ToolStripSeparator
        Me.mmuZKeyInfoRead = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZKeyInfoWrite = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZFreq = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepZWords = New System.Windows.Forms.ToolStripSeparator
        Me.mmuZWordsRead = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZWordsWrite = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepZRigPuz = New System.Windows.Forms.ToolStripSeparator
        Me.mmuZInsertEntry = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuZReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditTable = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditTableFillDown = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditTableFillUp = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditEntry = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditPasteNoFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepEditEntry = New System.Windows.Forms.ToolStripSeparator
        Me.mmuEditAddEntry = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditDeleteEntry = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepEditLine = New System.Windows.Forms.ToolStripSeparator
        Me.mmuEditAddLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditRemoveLine = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepEditGap = New System.Windows.Forms.ToolStripSeparator
        Me.mmuEditAddGap = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuEditRemoveGap = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuCat = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mmuCatEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSelStyle = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuStyleEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepStyleEdit = New System.Windows.Forms.ToolStripSeparator
        Me.mmuStyle_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuBook = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuBookSet = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuBookClear = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepBook = New System.Windows.Forms.ToolStripSeparator
        Me.mmuBookPrev = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuBookNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpContext = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepInfoFile = New System.Windows.Forms.ToolStripSeparator
        Me.mmuInfoFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfoAbbrev = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfoMusic = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepFontMap = New System.Windows.Forms.ToolStripSeparator
        Me.mmuFontMap_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdSettings = New System.Windows.Forms.Button
        Me.mmuEditAddCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tabEdit.SuspendLayout()
        Me.tpgTable.SuspendLayout()
        CType(Me.dgvVoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCat_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCat_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCat_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgEntry.SuspendLayout()
        Me.f3dEdit.SuspendLayout()
        CType(Me.picSpecialChar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dVok2.SuspendLayout()
        Me.f3dVok1.SuspendLayout()
        Me.f3dAdd1.SuspendLayout()
        Me.f3dAdd2.SuspendLayout()
        Me.f3dMed1.SuspendLayout()
        Me.f3dMed2.SuspendLayout()
        Me.f3dView1.SuspendLayout()
        CType(Me.picView_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dView2.SuspendLayout()
        CType(Me.picView_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dTab.SuspendLayout()
        Me.f3dSearch.SuspendLayout()
        Me.f3dSearchOpt.SuspendLayout()
        Me.mnsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdHeightSmaller
        '
        Me.cmdHeightSmaller.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdHeightSmaller.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHeightSmaller.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHeightSmaller.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdHeightSmaller.Location = New System.Drawing.Point(56, 284)
        Me.cmdHeightSmaller.Name = "cmdHeightSmaller"
        Me.cmdHeightSmaller.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHeightSmaller.Size = New System.Drawing.Size(16, 21)
        Me.cmdHeightSmaller.TabIndex = 29
        Me.cmdHeightSmaller.Text = "<"
        Me.ToolTip1.SetToolTip(Me.cmdHeightSmaller, "Höhe der Eingabezeilen verringern§00573§")
        Me.cmdHeightSmaller.UseVisualStyleBackColor = False
        '
        'cmdShow
        '
        Me.cmdShow.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShow.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdShow.Location = New System.Drawing.Point(76, 403)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShow.Size = New System.Drawing.Size(26, 21)
        Me.cmdShow.TabIndex = mintGRID_ID_COLUMN_WIDTH_PX
        Me.cmdShow.Text = "OK§00574§"
        Me.ToolTip1.SetToolTip(Me.cmdShow, "Einstellungen anzeigen§00575§")
        Me.cmdShow.UseVisualStyleBackColor = False
        Me.cmdShow.Visible = False
        '
        'cmdDisplaySmaller
        '
        Me.cmdDisplaySmaller.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDisplaySmaller.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplaySmaller.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplaySmaller.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDisplaySmaller.Location = New System.Drawing.Point(56, 308)
        Me.cmdDisplaySmaller.Name = "cmdDisplaySmaller"
        Me.cmdDisplaySmaller.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplaySmaller.Size = New System.Drawing.Size(16, 21)
        Me.cmdDisplaySmaller.TabIndex = 33
        Me.cmdDisplaySmaller.Text = "<"
        Me.ToolTip1.SetToolTip(Me.cmdDisplaySmaller, "Schriftgröße der Eingabezeilen verringern§00576§")
        Me.cmdDisplaySmaller.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdNext.Location = New System.Drawing.Point(816, 5)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(65, 22)
        Me.cmdNext.TabIndex = 51
        Me.cmdNext.Text = "&Nächste§00577§"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Nächste Vokabel anzeigen§00578§")
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdPrev
        '
        Me.cmdPrev.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrev.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrev.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdPrev.Location = New System.Drawing.Point(752, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrev.Size = New System.Drawing.Size(65, 22)
        Me.cmdPrev.TabIndex = 50
        Me.cmdPrev.Text = "&Vorige§00579§"
        Me.ToolTip1.SetToolTip(Me.cmdPrev, "Vorige Vokabel anzeigen§00580§")
        Me.cmdPrev.UseVisualStyleBackColor = False
        '
        'cmdHeightNormal
        '
        Me.cmdHeightNormal.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdHeightNormal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHeightNormal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHeightNormal.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdHeightNormal.Location = New System.Drawing.Point(71, 284)
        Me.cmdHeightNormal.Name = "cmdHeightNormal"
        Me.cmdHeightNormal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHeightNormal.Size = New System.Drawing.Size(16, 21)
        Me.cmdHeightNormal.TabIndex = 30
        Me.cmdHeightNormal.Text = "s§00581§"
        Me.ToolTip1.SetToolTip(Me.cmdHeightNormal, "Höhe der Eingabezeilen auf Standardwert setzen§00582§")
        Me.cmdHeightNormal.UseVisualStyleBackColor = False
        '
        'cmdHeightLarger
        '
        Me.cmdHeightLarger.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdHeightLarger.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHeightLarger.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHeightLarger.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdHeightLarger.Location = New System.Drawing.Point(86, 284)
        Me.cmdHeightLarger.Name = "cmdHeightLarger"
        Me.cmdHeightLarger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHeightLarger.Size = New System.Drawing.Size(16, 21)
        Me.cmdHeightLarger.TabIndex = 31
        Me.cmdHeightLarger.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdHeightLarger, "Höhe der Eingabezeilen vergrößern§00583§")
        Me.cmdHeightLarger.UseVisualStyleBackColor = False
        '
        'cmdDisplayNormal
        '
        Me.cmdDisplayNormal.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDisplayNormal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplayNormal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplayNormal.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDisplayNormal.Location = New System.Drawing.Point(71, 308)
        Me.cmdDisplayNormal.Name = "cmdDisplayNormal"
        Me.cmdDisplayNormal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplayNormal.Size = New System.Drawing.Size(16, 21)
        Me.cmdDisplayNormal.TabIndex = 34
        Me.cmdDisplayNormal.Text = "s§00584§"
        Me.ToolTip1.SetToolTip(Me.cmdDisplayNormal, "Schriftgröße der Eingabezeilen auf Standardwert setzen§00585§")
        Me.cmdDisplayNormal.UseVisualStyleBackColor = False
        '
        'cmdDisplayLarger
        '
        Me.cmdDisplayLarger.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDisplayLarger.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplayLarger.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplayLarger.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDisplayLarger.Location = New System.Drawing.Point(86, 308)
        Me.cmdDisplayLarger.Name = "cmdDisplayLarger"
        Me.cmdDisplayLarger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplayLarger.Size = New System.Drawing.Size(16, 21)
        Me.cmdDisplayLarger.TabIndex = 35
        Me.cmdDisplayLarger.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdDisplayLarger, "Schriftgröße der Eingabezeilen erhöhen§00586§")
        Me.cmdDisplayLarger.UseVisualStyleBackColor = False
        '
        'txtVokLines
        '
        Me.txtVokLines.AcceptsReturn = True
        Me.txtVokLines.BackColor = System.Drawing.SystemColors.Window
        Me.txtVokLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVokLines.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVokLines.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVokLines.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVokLines.Location = New System.Drawing.Point(89, 237)
        Me.txtVokLines.MaxLength = 1
        Me.txtVokLines.Name = "txtVokLines"
        Me.txtVokLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVokLines.Size = New System.Drawing.Size(13, 20)
        Me.txtVokLines.TabIndex = 23
        Me.txtVokLines.Text = "5"
        Me.ToolTip1.SetToolTip(Me.txtVokLines, "Anzahl der Eingabezeilen§00587§")
        '
        'txtAddLines
        '
        Me.txtAddLines.AcceptsReturn = True
        Me.txtAddLines.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddLines.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddLines.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddLines.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddLines.Location = New System.Drawing.Point(89, 261)
        Me.txtAddLines.MaxLength = 1
        Me.txtAddLines.Name = "txtAddLines"
        Me.txtAddLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddLines.Size = New System.Drawing.Size(13, 20)
        Me.txtAddLines.TabIndex = 27
        Me.txtAddLines.Text = "7"
        Me.ToolTip1.SetToolTip(Me.txtAddLines, "Anzahl der Eingabezeilen§00588§")
        '
        'txtTabLines
        '
        Me.txtTabLines.AcceptsReturn = True
        Me.txtTabLines.BackColor = System.Drawing.SystemColors.Window
        Me.txtTabLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTabLines.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTabLines.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTabLines.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTabLines.Location = New System.Drawing.Point(89, 381)
        Me.txtTabLines.MaxLength = 1
        Me.txtTabLines.Name = "txtTabLines"
        Me.txtTabLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTabLines.Size = New System.Drawing.Size(13, 20)
        Me.txtTabLines.TabIndex = 44
        Me.txtTabLines.Text = "3"
        Me.ToolTip1.SetToolTip(Me.txtTabLines, "Anzahl der Eingabezeilen§00589§")
        '
        'cmdRemoveLine
        '
        Me.cmdRemoveLine.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdRemoveLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveLine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveLine.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdRemoveLine.Location = New System.Drawing.Point(8, 103)
        Me.cmdRemoveLine.Name = "cmdRemoveLine"
        Me.cmdRemoveLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveLine.Size = New System.Drawing.Size(23, 23)
        Me.cmdRemoveLine.TabIndex = 12
        Me.cmdRemoveLine.Text = "X"
        Me.ToolTip1.SetToolTip(Me.cmdRemoveLine, "Zeile löschen§00590§")
        Me.cmdRemoveLine.UseVisualStyleBackColor = False
        '
        'cmdRemoveGap
        '
        Me.cmdRemoveGap.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdRemoveGap.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveGap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveGap.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdRemoveGap.Location = New System.Drawing.Point(8, 128)
        Me.cmdRemoveGap.Name = "cmdRemoveGap"
        Me.cmdRemoveGap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveGap.Size = New System.Drawing.Size(23, 23)
        Me.cmdRemoveGap.TabIndex = 14
        Me.cmdRemoveGap.Text = "X"
        Me.ToolTip1.SetToolTip(Me.cmdRemoveGap, "Lücke löschen§00591§")
        Me.cmdRemoveGap.UseVisualStyleBackColor = False
        '
        'cmdTable
        '
        Me.cmdTable.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTable.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdTable.Location = New System.Drawing.Point(8, 153)
        Me.cmdTable.Name = "cmdTable"
        Me.cmdTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTable.Size = New System.Drawing.Size(94, 23)
        Me.cmdTable.TabIndex = 16
        Me.cmdTable.Text = "Tabelleneingabe§00592§"
        Me.ToolTip1.SetToolTip(Me.cmdTable, "Informationen zur Eingabe von Tabellen anzeigen§00593§")
        Me.cmdTable.UseVisualStyleBackColor = False
        '
        'cmdAddSort
        '
        Me.cmdAddSort.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdAddSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddSort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddSort.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdAddSort.Location = New System.Drawing.Point(8, 178)
        Me.cmdAddSort.Name = "cmdAddSort"
        Me.cmdAddSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddSort.Size = New System.Drawing.Size(94, 23)
        Me.cmdAddSort.TabIndex = 17
        Me.cmdAddSort.Text = "Sortier&marke§00594§"
        Me.ToolTip1.SetToolTip(Me.cmdAddSort, "Sortiermarke einfügen. Bei alphabetischer Sortierung wird die Vokabel nach dem Te" & _
                "xt sortiert, der auf die Sortiermarke folgt§00595§")
        Me.cmdAddSort.UseVisualStyleBackColor = False
        '
        'cmdDeleteEntry
        '
        Me.cmdDeleteEntry.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDeleteEntry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteEntry.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteEntry.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDeleteEntry.Location = New System.Drawing.Point(8, 78)
        Me.cmdDeleteEntry.Name = "cmdDeleteEntry"
        Me.cmdDeleteEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteEntry.Size = New System.Drawing.Size(23, 23)
        Me.cmdDeleteEntry.TabIndex = 10
        Me.cmdDeleteEntry.Text = "X"
        Me.ToolTip1.SetToolTip(Me.cmdDeleteEntry, "Eintrag löschen§00596§")
        Me.cmdDeleteEntry.UseVisualStyleBackColor = False
        '
        'cmdAddLine
        '
        Me.cmdAddLine.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdAddLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddLine.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddLine.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdAddLine.Location = New System.Drawing.Point(78, 103)
        Me.cmdAddLine.Name = "cmdAddLine"
        Me.cmdAddLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddLine.Size = New System.Drawing.Size(23, 23)
        Me.cmdAddLine.TabIndex = 13
        Me.cmdAddLine.Text = "+"
        Me.ToolTip1.SetToolTip(Me.cmdAddLine, "Zeile einfügen§00597§")
        Me.cmdAddLine.UseVisualStyleBackColor = False
        '
        'cmdAddGap
        '
        Me.cmdAddGap.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdAddGap.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddGap.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddGap.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdAddGap.Location = New System.Drawing.Point(78, 128)
        Me.cmdAddGap.Name = "cmdAddGap"
        Me.cmdAddGap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddGap.Size = New System.Drawing.Size(23, 23)
        Me.cmdAddGap.TabIndex = 15
        Me.cmdAddGap.Text = "+"
        Me.ToolTip1.SetToolTip(Me.cmdAddGap, "Gewählten Text in eine Lücke umwandeln§00598§")
        Me.cmdAddGap.UseVisualStyleBackColor = False
        '
        'cmdAddEntry
        '
        Me.cmdAddEntry.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdAddEntry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddEntry.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddEntry.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdAddEntry.Location = New System.Drawing.Point(78, 78)
        Me.cmdAddEntry.Name = "cmdAddEntry"
        Me.cmdAddEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddEntry.Size = New System.Drawing.Size(23, 23)
        Me.cmdAddEntry.TabIndex = 11
        Me.cmdAddEntry.Text = "+"
        Me.ToolTip1.SetToolTip(Me.cmdAddEntry, "Eintrag anfügen§00599§")
        Me.cmdAddEntry.UseVisualStyleBackColor = False
        '
        'cmdDict
        '
        Me.cmdDict.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDict.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDict.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDict.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDict.Location = New System.Drawing.Point(8, 5)
        Me.cmdDict.Name = "cmdDict"
        Me.cmdDict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDict.Size = New System.Drawing.Size(94, 23)
        Me.cmdDict.TabIndex = 8
        Me.cmdDict.Text = "W&örterbuch§00600§"
        Me.ToolTip1.SetToolTip(Me.cmdDict, "Wörterbuch öffnen, um Wörter nachzuschlagen oder in die Vokabeldatei zu überneh" & _
                "men§00601§")
        Me.cmdDict.UseVisualStyleBackColor = False
        '
        'cmdMed0
        '
        Me.cmdMed0.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdMed0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMed0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMed0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdMed0.Location = New System.Drawing.Point(8, 30)
        Me.cmdMed0.Name = "cmdMed0"
        Me.cmdMed0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMed0.Size = New System.Drawing.Size(94, 23)
        Me.cmdMed0.TabIndex = 247
        Me.cmdMed0.Text = "Media-Dateien§00602§"
        Me.ToolTip1.SetToolTip(Me.cmdMed0, "Fenster zur Verknüpfung des Vokabeleintrags mit Media-Dateien öffnen§00603§")
        Me.cmdMed0.UseVisualStyleBackColor = False
        '
        'cmdChange
        '
        Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChange.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChange.Location = New System.Drawing.Point(864, 710)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChange.Size = New System.Drawing.Size(73, 21)
        Me.cmdChange.TabIndex = 179
        Me.cmdChange.Text = "&Änderung§00604§"
        Me.cmdChange.UseVisualStyleBackColor = False
        '
        'cmdFilter
        '
        Me.cmdFilter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFilter.Location = New System.Drawing.Point(792, 710)
        Me.cmdFilter.Name = "cmdFilter"
        Me.cmdFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFilter.Size = New System.Drawing.Size(73, 21)
        Me.cmdFilter.TabIndex = 178
        Me.cmdFilter.Text = "&Filter§00605§"
        Me.cmdFilter.UseVisualStyleBackColor = False
        '
        'cmdSort
        '
        Me.cmdSort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSort.Location = New System.Drawing.Point(720, 710)
        Me.cmdSort.Name = "cmdSort"
        Me.cmdSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSort.Size = New System.Drawing.Size(73, 21)
        Me.cmdSort.TabIndex = 177
        Me.cmdSort.Text = "S&ortierung§00606§"
        Me.cmdSort.UseVisualStyleBackColor = False
        '
        'cmdView
        '
        Me.cmdView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdView.Location = New System.Drawing.Point(648, 710)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdView.Size = New System.Drawing.Size(73, 21)
        Me.cmdView.TabIndex = 176
        Me.cmdView.Text = "&Ansicht§00607§"
        Me.cmdView.UseVisualStyleBackColor = False
        '
        'chkApplyFilter
        '
        Me.chkApplyFilter.AutoSize = True
        Me.chkApplyFilter.BackColor = System.Drawing.SystemColors.Control
        Me.chkApplyFilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkApplyFilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkApplyFilter.Location = New System.Drawing.Point(520, 712)
        Me.chkApplyFilter.Name = "chkApplyFilter"
        Me.chkApplyFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkApplyFilter.Size = New System.Drawing.Size(146, 18)
        Me.chkApplyFilter.TabIndex = 175
        Me.chkApplyFilter.Text = "Filter an&wenden§00608§"
        Me.chkApplyFilter.UseVisualStyleBackColor = False
        '
        'tabEdit
        '
        Me.tabEdit.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabEdit.Controls.Add(Me.tpgTable)
        Me.tabEdit.Controls.Add(Me.tpgEntry)
        Me.tabEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabEdit.ItemSize = New System.Drawing.Size(80, 18)
        Me.tabEdit.Location = New System.Drawing.Point(0, 24)
        Me.tabEdit.Name = "tabEdit"
        Me.tabEdit.SelectedIndex = 1
        Me.tabEdit.Size = New System.Drawing.Size(1016, 704)
        Me.tabEdit.TabIndex = 0
        '
        'tpgTable
        '
        Me.tpgTable.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgTable.Controls.Add(Me.dgvVoc)
        Me.tpgTable.Controls.Add(Me.dgvCat_1)
        Me.tpgTable.Controls.Add(Me.dgvCat_2)
        Me.tpgTable.Controls.Add(Me.dgvCat_3)
        Me.tpgTable.Controls.Add(Me.cboCatTable_3)
        Me.tpgTable.Controls.Add(Me.cboCatTable_2)
        Me.tpgTable.Controls.Add(Me.cboCatTable_1)
        Me.tpgTable.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgTable.Location = New System.Drawing.Point(4, 4)
        Me.tpgTable.Name = "tpgTable"
        Me.tpgTable.Size = New System.Drawing.Size(1008, 678)
        Me.tpgTable.TabIndex = 0
        Me.tpgTable.Text = "&Tabelle§00609§"
        Me.tpgTable.UseVisualStyleBackColor = True
        '
        'dgvVoc
        '
        Me.dgvVoc.BackgroundColor = System.Drawing.SystemColors.Highlight
        Me.dgvVoc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvVoc.Location = New System.Drawing.Point(8, 144)
        Me.dgvVoc.Name = "dgvVoc"
        Me.dgvVoc.Size = New System.Drawing.Size(992, 528)
        Me.dgvVoc.TabIndex = 7
        Me.dgvVoc.Text = "DataGridView1"
        Me.dgvVoc.VirtualMode = True
        '
        'dgvCat_1
        '
        Me.dgvCat_1.BackgroundColor = System.Drawing.SystemColors.Highlight
        Me.dgvCat_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCat_1.Location = New System.Drawing.Point(8, 38)
        Me.dgvCat_1.Name = "dgvCat_1"
        Me.dgvCat_1.Size = New System.Drawing.Size(320, 97)
        Me.dgvCat_1.TabIndex = 4
        Me.dgvCat_1.Text = "DataGridView1"
        Me.dgvCat_1.VirtualMode = True
        '
        'dgvCat_2
        '
        Me.dgvCat_2.BackgroundColor = System.Drawing.SystemColors.Highlight
        Me.dgvCat_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCat_2.Location = New System.Drawing.Point(344, 38)
        Me.dgvCat_2.Name = "dgvCat_2"
        Me.dgvCat_2.Size = New System.Drawing.Size(320, 97)
        Me.dgvCat_2.TabIndex = 5
        Me.dgvCat_2.Text = "DataGridView1"
        Me.dgvCat_2.VirtualMode = True
        '
        'dgvCat_3
        '
        Me.dgvCat_3.BackgroundColor = System.Drawing.SystemColors.Highlight
        Me.dgvCat_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCat_3.Location = New System.Drawing.Point(680, 38)
        Me.dgvCat_3.Name = "dgvCat_3"
        Me.dgvCat_3.Size = New System.Drawing.Size(320, 97)
        Me.dgvCat_3.TabIndex = 6
        Me.dgvCat_3.Text = "DataGridView1"
        Me.dgvCat_3.VirtualMode = True
        '
        'cboCatTable_3
        '
        Me.cboCatTable_3.BackColor = System.Drawing.SystemColors.Window
        Me.cboCatTable_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCatTable_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatTable_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCatTable_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCatTable_3.FormattingEnabled = True
        Me.cboCatTable_3.Location = New System.Drawing.Point(680, 10)
        Me.cboCatTable_3.Name = "cboCatTable_3"
        Me.cboCatTable_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCatTable_3.Size = New System.Drawing.Size(136, 22)
        Me.cboCatTable_3.TabIndex = 3
        Me.cboCatTable_3.Visible = False
        '
        'cboCatTable_2
        '
        Me.cboCatTable_2.BackColor = System.Drawing.SystemColors.Window
        Me.cboCatTable_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCatTable_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatTable_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCatTable_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCatTable_2.FormattingEnabled = True
        Me.cboCatTable_2.Location = New System.Drawing.Point(344, 10)
        Me.cboCatTable_2.Name = "cboCatTable_2"
        Me.cboCatTable_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCatTable_2.Size = New System.Drawing.Size(145, 22)
        Me.cboCatTable_2.TabIndex = 2
        Me.cboCatTable_2.Visible = False
        '
        'cboCatTable_1
        '
        Me.cboCatTable_1.BackColor = System.Drawing.SystemColors.Window
        Me.cboCatTable_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCatTable_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatTable_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCatTable_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCatTable_1.FormattingEnabled = True
        Me.cboCatTable_1.Location = New System.Drawing.Point(8, 10)
        Me.cboCatTable_1.Name = "cboCatTable_1"
        Me.cboCatTable_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCatTable_1.Size = New System.Drawing.Size(145, 22)
        Me.cboCatTable_1.TabIndex = 1
        Me.cboCatTable_1.Visible = False
        '
        'tpgEntry
        '
        Me.tpgEntry.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgEntry.Controls.Add(Me.cmdDisplayLarger)
        Me.tpgEntry.Controls.Add(Me.cmdDisplayNormal)
        Me.tpgEntry.Controls.Add(Me.cmdHeightLarger)
        Me.tpgEntry.Controls.Add(Me.cmdHeightNormal)
        Me.tpgEntry.Controls.Add(Me.cmdMed0)
        Me.tpgEntry.Controls.Add(Me.lblEntry)
        Me.tpgEntry.Controls.Add(Me.lblLine)
        Me.tpgEntry.Controls.Add(Me.lblGap)
        Me.tpgEntry.Controls.Add(Me.cmdHeightSmaller)
        Me.tpgEntry.Controls.Add(Me.cmdShow)
        Me.tpgEntry.Controls.Add(Me.cmdDisplaySmaller)
        Me.tpgEntry.Controls.Add(Me.f3dEdit)
        Me.tpgEntry.Controls.Add(Me.vsbNum)
        Me.tpgEntry.Controls.Add(Me.f3dVok2)
        Me.tpgEntry.Controls.Add(Me.txtVokLines)
        Me.tpgEntry.Controls.Add(Me.txtAddLines)
        Me.tpgEntry.Controls.Add(Me.txtTabLines)
        Me.tpgEntry.Controls.Add(Me.cmdRemoveLine)
        Me.tpgEntry.Controls.Add(Me.cmdRemoveGap)
        Me.tpgEntry.Controls.Add(Me.cmdTable)
        Me.tpgEntry.Controls.Add(Me.cmdAddSort)
        Me.tpgEntry.Controls.Add(Me.f3dVok1)
        Me.tpgEntry.Controls.Add(Me.cmdDeleteEntry)
        Me.tpgEntry.Controls.Add(Me.cmdAddLine)
        Me.tpgEntry.Controls.Add(Me.cmdAddGap)
        Me.tpgEntry.Controls.Add(Me.cmdAddEntry)
        Me.tpgEntry.Controls.Add(Me.cmdDict)
        Me.tpgEntry.Controls.Add(Me.chkEmpty)
        Me.tpgEntry.Controls.Add(Me.f3dAdd1)
        Me.tpgEntry.Controls.Add(Me.f3dAdd2)
        Me.tpgEntry.Controls.Add(Me.f3dMed1)
        Me.tpgEntry.Controls.Add(Me.f3dMed2)
        Me.tpgEntry.Controls.Add(Me.f3dView1)
        Me.tpgEntry.Controls.Add(Me.f3dView2)
        Me.tpgEntry.Controls.Add(Me.f3dTab)
        Me.tpgEntry.Controls.Add(Me.f3dSearch)
        Me.tpgEntry.Controls.Add(Me.lblShpBorders)
        Me.tpgEntry.Controls.Add(Me.chkAutoComma)
        Me.tpgEntry.Controls.Add(Me.lblHeight)
        Me.tpgEntry.Controls.Add(Me.lblDisplay)
        Me.tpgEntry.Controls.Add(Me.chkSearch)
        Me.tpgEntry.Controls.Add(Me.chkMed1)
        Me.tpgEntry.Controls.Add(Me.chkAdd1)
        Me.tpgEntry.Controls.Add(Me.chkVok1)
        Me.tpgEntry.Controls.Add(Me.chkTab)
        Me.tpgEntry.Controls.Add(Me.chkView1)
        Me.tpgEntry.Controls.Add(Me.lblShpVis)
        Me.tpgEntry.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgEntry.Location = New System.Drawing.Point(4, 4)
        Me.tpgEntry.Name = "tpgEntry"
        Me.tpgEntry.Size = New System.Drawing.Size(1008, 678)
        Me.tpgEntry.TabIndex = 1
        Me.tpgEntry.Text = "&Eingabe§00610§"
        Me.tpgEntry.UseVisualStyleBackColor = True
        '
        'lblEntry
        '
        Me.lblEntry.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblEntry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntry.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblEntry.Location = New System.Drawing.Point(31, 82)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntry.Size = New System.Drawing.Size(mintGRID_ID_COLUMN_WIDTH_PX, 14)
        Me.lblEntry.TabIndex = 198
        Me.lblEntry.Text = "Eintrag§00614§"
        Me.lblEntry.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLine.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLine.Location = New System.Drawing.Point(31, 107)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLine.Size = New System.Drawing.Size(mintGRID_ID_COLUMN_WIDTH_PX, 14)
        Me.lblLine.TabIndex = 199
        Me.lblLine.Text = "Zeile§00615§"
        Me.lblLine.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGap
        '
        Me.lblGap.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblGap.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGap.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblGap.Location = New System.Drawing.Point(31, 132)
        Me.lblGap.Name = "lblGap"
        Me.lblGap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGap.Size = New System.Drawing.Size(mintGRID_ID_COLUMN_WIDTH_PX, 14)
        Me.lblGap.TabIndex = 200
        Me.lblGap.Text = "Lücke§00616§"
        Me.lblGap.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'f3dEdit
        '
        Me.f3dEdit.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dEdit.Controls.Add(Me.cmdNext)
        Me.f3dEdit.Controls.Add(Me.picSpecialChar)
        Me.f3dEdit.Controls.Add(Me.cmdPrev)
        Me.f3dEdit.Controls.Add(Me.cboStyle)
        Me.f3dEdit.Controls.Add(Me.lblNum)
        Me.f3dEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dEdit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dEdit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dEdit.Location = New System.Drawing.Point(112, 0)
        Me.f3dEdit.Name = "f3dEdit"
        Me.f3dEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dEdit.Size = New System.Drawing.Size(880, 33)
        Me.f3dEdit.TabIndex = 180
        Me.f3dEdit.Visible = False
        '
        'picSpecialChar
        '
        Me.picSpecialChar.BackColor = System.Drawing.SystemColors.Window
        Me.picSpecialChar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSpecialChar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSpecialChar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSpecialChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSpecialChar.Location = New System.Drawing.Point(160, 5)
        Me.picSpecialChar.Name = "picSpecialChar"
        Me.picSpecialChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSpecialChar.Size = New System.Drawing.Size(239, 21)
        Me.picSpecialChar.TabIndex = 203
        Me.picSpecialChar.TabStop = False
        Me.picSpecialChar.Visible = False
        '
        'cboStyle
        '
        Me.cboStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStyle.FormattingEnabled = True
        Me.cboStyle.Location = New System.Drawing.Point(0, 5)
        Me.cboStyle.Name = "cboStyle"
        Me.cboStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStyle.Size = New System.Drawing.Size(153, 22)
        Me.cboStyle.TabIndex = 48
        '
        'lblNum
        '
        Me.lblNum.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblNum.Location = New System.Drawing.Point(624, 9)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNum.Size = New System.Drawing.Size(121, 17)
        Me.lblNum.TabIndex = 49
        Me.lblNum.Text = "Nr§00621§"
        Me.lblNum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'vsbNum
        '
        Me.vsbNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbNum.LargeChange = 1
        Me.vsbNum.Location = New System.Drawing.Point(992, 0)
        Me.vsbNum.Maximum = 1
        Me.vsbNum.Minimum = 1
        Me.vsbNum.Name = "vsbNum"
        Me.vsbNum.Size = New System.Drawing.Size(17, 680)
        Me.vsbNum.TabIndex = 52
        Me.vsbNum.TabStop = True
        Me.vsbNum.Value = 1
        '
        'f3dVok2
        '
        Me.f3dVok2.BackColor = System.Drawing.SystemColors.Control
        Me.f3dVok2.Controls.Add(Me.rtfVok_2_1)
        Me.f3dVok2.Controls.Add(Me.vsbVok2)
        Me.f3dVok2.Controls.Add(Me.txtVokSep_2_1)
        Me.f3dVok2.Controls.Add(Me.lblVok_2_1)
        Me.f3dVok2.Controls.Add(Me.lblVok2Capt)
        Me.f3dVok2.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dVok2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dVok2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dVok2.Location = New System.Drawing.Point(552, 32)
        Me.f3dVok2.Name = "f3dVok2"
        Me.f3dVok2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dVok2.Size = New System.Drawing.Size(440, 56)
        Me.f3dVok2.TabIndex = 195
        Me.f3dVok2.Visible = False
        '
        'rtfVok_2_1
        '
        Me.rtfVok_2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfVok_2_1.DetectUrls = False
        Me.rtfVok_2_1.EnableAutoDragDrop = True
        Me.rtfVok_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfVok_2_1.HideSelection = False
        Me.rtfVok_2_1.Location = New System.Drawing.Point(104, 20)
        Me.rtfVok_2_1.Multiline = False
        Me.rtfVok_2_1.Name = "rtfVok_2_1"
        Me.rtfVok_2_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfVok_2_1.Size = New System.Drawing.Size(304, 24)
        Me.rtfVok_2_1.TabIndex = 61
        Me.rtfVok_2_1.Text = ""
        '
        'vsbVok2
        '
        Me.vsbVok2.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbVok2.LargeChange = 1
        Me.vsbVok2.Location = New System.Drawing.Point(416, 20)
        Me.vsbVok2.Maximum = 1
        Me.vsbVok2.Minimum = 1
        Me.vsbVok2.Name = "vsbVok2"
        Me.vsbVok2.Size = New System.Drawing.Size(13, 25)
        Me.vsbVok2.TabIndex = 62
        Me.vsbVok2.TabStop = True
        Me.vsbVok2.Value = 1
        '
        'txtVokSep_2_1
        '
        Me.txtVokSep_2_1.AcceptsReturn = True
        Me.txtVokSep_2_1.AllowDrop = True
        Me.txtVokSep_2_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtVokSep_2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVokSep_2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVokSep_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVokSep_2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVokSep_2_1.Location = New System.Drawing.Point(62, 20)
        Me.txtVokSep_2_1.MaxLength = 0
        Me.txtVokSep_2_1.Name = "txtVokSep_2_1"
        Me.txtVokSep_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVokSep_2_1.Size = New System.Drawing.Size(41, 13)
        Me.txtVokSep_2_1.TabIndex = 60
        '
        'lblVok_2_1
        '
        Me.lblVok_2_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblVok_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVok_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVok_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVok_2_1.Location = New System.Drawing.Point(8, 24)
        Me.lblVok_2_1.Name = "lblVok_2_1"
        Me.lblVok_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVok_2_1.Size = New System.Drawing.Size(53, 17)
        Me.lblVok_2_1.TabIndex = 59
        Me.lblVok_2_1.Text = "Vok2§§§§"
        '
        'lblVok2Capt
        '
        Me.lblVok2Capt.AutoSize = True
        Me.lblVok2Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblVok2Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVok2Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVok2Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVok2Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblVok2Capt.Name = "lblVok2Capt"
        Me.lblVok2Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVok2Capt.Size = New System.Drawing.Size(109, 16)
        Me.lblVok2Capt.TabIndex = 58
        Me.lblVok2Capt.Text = "Vokabel§00622§"
        '
        'f3dVok1
        '
        Me.f3dVok1.BackColor = System.Drawing.SystemColors.Control
        Me.f3dVok1.Controls.Add(Me.rtfVok_1_1)
        Me.f3dVok1.Controls.Add(Me.vsbVok1)
        Me.f3dVok1.Controls.Add(Me.txtVokSep_1_1)
        Me.f3dVok1.Controls.Add(Me.lblVok_1_1)
        Me.f3dVok1.Controls.Add(Me.lblVok1Capt)
        Me.f3dVok1.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dVok1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dVok1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dVok1.Location = New System.Drawing.Point(112, 32)
        Me.f3dVok1.Name = "f3dVok1"
        Me.f3dVok1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dVok1.Size = New System.Drawing.Size(440, 56)
        Me.f3dVok1.TabIndex = 196
        Me.f3dVok1.Visible = False
        '
        'rtfVok_1_1
        '
        Me.rtfVok_1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfVok_1_1.DetectUrls = False
        Me.rtfVok_1_1.EnableAutoDragDrop = True
        Me.rtfVok_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfVok_1_1.HideSelection = False
        Me.rtfVok_1_1.Location = New System.Drawing.Point(104, 20)
        Me.rtfVok_1_1.Multiline = False
        Me.rtfVok_1_1.Name = "rtfVok_1_1"
        Me.rtfVok_1_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfVok_1_1.Size = New System.Drawing.Size(304, 24)
        Me.rtfVok_1_1.TabIndex = 56
        Me.rtfVok_1_1.Text = ""
        '
        'vsbVok1
        '
        Me.vsbVok1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbVok1.LargeChange = 1
        Me.vsbVok1.Location = New System.Drawing.Point(416, 20)
        Me.vsbVok1.Maximum = 1
        Me.vsbVok1.Minimum = 1
        Me.vsbVok1.Name = "vsbVok1"
        Me.vsbVok1.Size = New System.Drawing.Size(13, 25)
        Me.vsbVok1.TabIndex = 57
        Me.vsbVok1.TabStop = True
        Me.vsbVok1.Value = 1
        '
        'txtVokSep_1_1
        '
        Me.txtVokSep_1_1.AcceptsReturn = True
        Me.txtVokSep_1_1.AllowDrop = True
        Me.txtVokSep_1_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtVokSep_1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVokSep_1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVokSep_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVokSep_1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVokSep_1_1.Location = New System.Drawing.Point(62, 20)
        Me.txtVokSep_1_1.MaxLength = 0
        Me.txtVokSep_1_1.Name = "txtVokSep_1_1"
        Me.txtVokSep_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVokSep_1_1.Size = New System.Drawing.Size(41, 13)
        Me.txtVokSep_1_1.TabIndex = 55
        '
        'lblVok_1_1
        '
        Me.lblVok_1_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblVok_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVok_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVok_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVok_1_1.Location = New System.Drawing.Point(8, 24)
        Me.lblVok_1_1.Name = "lblVok_1_1"
        Me.lblVok_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVok_1_1.Size = New System.Drawing.Size(53, 17)
        Me.lblVok_1_1.TabIndex = 54
        Me.lblVok_1_1.Text = "Vok1§§§§"
        '
        'lblVok1Capt
        '
        Me.lblVok1Capt.AutoSize = True
        Me.lblVok1Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblVok1Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVok1Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVok1Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVok1Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblVok1Capt.Name = "lblVok1Capt"
        Me.lblVok1Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVok1Capt.Size = New System.Drawing.Size(109, 16)
        Me.lblVok1Capt.TabIndex = 53
        Me.lblVok1Capt.Text = "Vokabel§00624§"
        '
        'chkEmpty
        '
        Me.chkEmpty.AutoSize = True
        Me.chkEmpty.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkEmpty.Checked = True
        Me.chkEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmpty.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmpty.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpty.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkEmpty.Location = New System.Drawing.Point(8, 57)
        Me.chkEmpty.Name = "chkEmpty"
        Me.chkEmpty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmpty.Size = New System.Drawing.Size(138, 18)
        Me.chkEmpty.TabIndex = 19
        Me.chkEmpty.Text = "Eingabemodus§00625§"
        Me.chkEmpty.UseVisualStyleBackColor = False
        '
        'f3dAdd1
        '
        Me.f3dAdd1.BackColor = System.Drawing.SystemColors.Control
        Me.f3dAdd1.Controls.Add(Me.rtfAdd_1_1)
        Me.f3dAdd1.Controls.Add(Me.txtAddSep_1_1)
        Me.f3dAdd1.Controls.Add(Me.vsbAdd1)
        Me.f3dAdd1.Controls.Add(Me.hsbAdd1)
        Me.f3dAdd1.Controls.Add(Me.lblAdd_1_1)
        Me.f3dAdd1.Controls.Add(Me.lblAdd1Num)
        Me.f3dAdd1.Controls.Add(Me.lblAdd1Capt)
        Me.f3dAdd1.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dAdd1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dAdd1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dAdd1.Location = New System.Drawing.Point(112, 96)
        Me.f3dAdd1.Name = "f3dAdd1"
        Me.f3dAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dAdd1.Size = New System.Drawing.Size(440, 81)
        Me.f3dAdd1.TabIndex = 193
        Me.f3dAdd1.Visible = False
        '
        'rtfAdd_1_1
        '
        Me.rtfAdd_1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfAdd_1_1.DetectUrls = False
        Me.rtfAdd_1_1.EnableAutoDragDrop = True
        Me.rtfAdd_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfAdd_1_1.HideSelection = False
        Me.rtfAdd_1_1.Location = New System.Drawing.Point(104, 20)
        Me.rtfAdd_1_1.Multiline = False
        Me.rtfAdd_1_1.Name = "rtfAdd_1_1"
        Me.rtfAdd_1_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfAdd_1_1.Size = New System.Drawing.Size(304, 24)
        Me.rtfAdd_1_1.TabIndex = 66
        Me.rtfAdd_1_1.Text = ""
        '
        'txtAddSep_1_1
        '
        Me.txtAddSep_1_1.AcceptsReturn = True
        Me.txtAddSep_1_1.AllowDrop = True
        Me.txtAddSep_1_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddSep_1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAddSep_1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddSep_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddSep_1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddSep_1_1.Location = New System.Drawing.Point(62, 20)
        Me.txtAddSep_1_1.MaxLength = 0
        Me.txtAddSep_1_1.Name = "txtAddSep_1_1"
        Me.txtAddSep_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddSep_1_1.Size = New System.Drawing.Size(41, 13)
        Me.txtAddSep_1_1.TabIndex = 65
        '
        'vsbAdd1
        '
        Me.vsbAdd1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbAdd1.LargeChange = 1
        Me.vsbAdd1.Location = New System.Drawing.Point(416, 20)
        Me.vsbAdd1.Maximum = 1
        Me.vsbAdd1.Minimum = 1
        Me.vsbAdd1.Name = "vsbAdd1"
        Me.vsbAdd1.Size = New System.Drawing.Size(13, 53)
        Me.vsbAdd1.TabIndex = 67
        Me.vsbAdd1.TabStop = True
        Me.vsbAdd1.Value = 1
        '
        'hsbAdd1
        '
        Me.hsbAdd1.Cursor = System.Windows.Forms.Cursors.Default
        Me.hsbAdd1.LargeChange = 1
        Me.hsbAdd1.Location = New System.Drawing.Point(104, 58)
        Me.hsbAdd1.Maximum = 1
        Me.hsbAdd1.Minimum = 1
        Me.hsbAdd1.Name = "hsbAdd1"
        Me.hsbAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hsbAdd1.Size = New System.Drawing.Size(304, 13)
        Me.hsbAdd1.TabIndex = 68
        Me.hsbAdd1.TabStop = True
        Me.hsbAdd1.Value = 1
        '
        'lblAdd_1_1
        '
        Me.lblAdd_1_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdd_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdd_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdd_1_1.Location = New System.Drawing.Point(8, 24)
        Me.lblAdd_1_1.Name = "lblAdd_1_1"
        Me.lblAdd_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdd_1_1.Size = New System.Drawing.Size(53, 17)
        Me.lblAdd_1_1.TabIndex = 64
        Me.lblAdd_1_1.Text = "Add1§§§§"
        '
        'lblAdd1Num
        '
        Me.lblAdd1Num.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdd1Num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdd1Num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd1Num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdd1Num.Location = New System.Drawing.Point(8, 58)
        Me.lblAdd1Num.Name = "lblAdd1Num"
        Me.lblAdd1Num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdd1Num.Size = New System.Drawing.Size(93, 17)
        Me.lblAdd1Num.TabIndex = 194
        Me.lblAdd1Num.Text = "Zusatz 1 / 1§00626§"
        '
        'lblAdd1Capt
        '
        Me.lblAdd1Capt.AutoSize = True
        Me.lblAdd1Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdd1Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdd1Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd1Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdd1Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblAdd1Capt.Name = "lblAdd1Capt"
        Me.lblAdd1Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdd1Capt.Size = New System.Drawing.Size(97, 16)
        Me.lblAdd1Capt.TabIndex = 63
        Me.lblAdd1Capt.Text = "Zusatz§00627§"
        '
        'f3dAdd2
        '
        Me.f3dAdd2.BackColor = System.Drawing.SystemColors.Control
        Me.f3dAdd2.Controls.Add(Me.rtfAdd_2_1)
        Me.f3dAdd2.Controls.Add(Me.vsbAdd2)
        Me.f3dAdd2.Controls.Add(Me.txtAddSep_2_1)
        Me.f3dAdd2.Controls.Add(Me.hsbAdd2)
        Me.f3dAdd2.Controls.Add(Me.lblAdd_2_1)
        Me.f3dAdd2.Controls.Add(Me.lblAdd2Num)
        Me.f3dAdd2.Controls.Add(Me.lblAdd2Capt)
        Me.f3dAdd2.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dAdd2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dAdd2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dAdd2.Location = New System.Drawing.Point(552, 96)
        Me.f3dAdd2.Name = "f3dAdd2"
        Me.f3dAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dAdd2.Size = New System.Drawing.Size(440, 81)
        Me.f3dAdd2.TabIndex = 191
        Me.f3dAdd2.Visible = False
        '
        'rtfAdd_2_1
        '
        Me.rtfAdd_2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfAdd_2_1.DetectUrls = False
        Me.rtfAdd_2_1.EnableAutoDragDrop = True
        Me.rtfAdd_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfAdd_2_1.HideSelection = False
        Me.rtfAdd_2_1.Location = New System.Drawing.Point(104, 20)
        Me.rtfAdd_2_1.Multiline = False
        Me.rtfAdd_2_1.Name = "rtfAdd_2_1"
        Me.rtfAdd_2_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfAdd_2_1.Size = New System.Drawing.Size(304, 24)
        Me.rtfAdd_2_1.TabIndex = 72
        Me.rtfAdd_2_1.Text = ""
        '
        'vsbAdd2
        '
        Me.vsbAdd2.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbAdd2.LargeChange = 1
        Me.vsbAdd2.Location = New System.Drawing.Point(416, 20)
        Me.vsbAdd2.Maximum = 1
        Me.vsbAdd2.Minimum = 1
        Me.vsbAdd2.Name = "vsbAdd2"
        Me.vsbAdd2.Size = New System.Drawing.Size(13, 53)
        Me.vsbAdd2.TabIndex = 73
        Me.vsbAdd2.TabStop = True
        Me.vsbAdd2.Value = 1
        '
        'txtAddSep_2_1
        '
        Me.txtAddSep_2_1.AcceptsReturn = True
        Me.txtAddSep_2_1.AllowDrop = True
        Me.txtAddSep_2_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddSep_2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAddSep_2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddSep_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddSep_2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddSep_2_1.Location = New System.Drawing.Point(62, 20)
        Me.txtAddSep_2_1.MaxLength = 0
        Me.txtAddSep_2_1.Name = "txtAddSep_2_1"
        Me.txtAddSep_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddSep_2_1.Size = New System.Drawing.Size(41, 13)
        Me.txtAddSep_2_1.TabIndex = 71
        '
        'hsbAdd2
        '
        Me.hsbAdd2.Cursor = System.Windows.Forms.Cursors.Default
        Me.hsbAdd2.LargeChange = 1
        Me.hsbAdd2.Location = New System.Drawing.Point(104, 58)
        Me.hsbAdd2.Maximum = 1
        Me.hsbAdd2.Minimum = 1
        Me.hsbAdd2.Name = "hsbAdd2"
        Me.hsbAdd2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hsbAdd2.Size = New System.Drawing.Size(304, 13)
        Me.hsbAdd2.TabIndex = 74
        Me.hsbAdd2.TabStop = True
        Me.hsbAdd2.Value = 1
        '
        'lblAdd_2_1
        '
        Me.lblAdd_2_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdd_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdd_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdd_2_1.Location = New System.Drawing.Point(8, 24)
        Me.lblAdd_2_1.Name = "lblAdd_2_1"
        Me.lblAdd_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdd_2_1.Size = New System.Drawing.Size(53, 17)
        Me.lblAdd_2_1.TabIndex = 70
        Me.lblAdd_2_1.Text = "Add2§§§§"
        '
        'lblAdd2Num
        '
        Me.lblAdd2Num.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdd2Num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdd2Num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd2Num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdd2Num.Location = New System.Drawing.Point(8, 58)
        Me.lblAdd2Num.Name = "lblAdd2Num"
        Me.lblAdd2Num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdd2Num.Size = New System.Drawing.Size(93, 17)
        Me.lblAdd2Num.TabIndex = 192
        Me.lblAdd2Num.Text = "Zusatz 1 / 1§00628§"
        '
        'lblAdd2Capt
        '
        Me.lblAdd2Capt.AutoSize = True
        Me.lblAdd2Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdd2Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdd2Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd2Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdd2Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblAdd2Capt.Name = "lblAdd2Capt"
        Me.lblAdd2Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdd2Capt.Size = New System.Drawing.Size(97, 16)
        Me.lblAdd2Capt.TabIndex = 69
        Me.lblAdd2Capt.Text = "Zusatz§00629§"
        '
        'f3dMed1
        '
        Me.f3dMed1.BackColor = System.Drawing.SystemColors.Control
        Me.f3dMed1.Controls.Add(Me.lblMedIcon_1_4)
        Me.f3dMed1.Controls.Add(Me.lblMedIcon_1_3)
        Me.f3dMed1.Controls.Add(Me.lblMedIcon_1_2)
        Me.f3dMed1.Controls.Add(Me.lblMedIcon_1_1)
        Me.f3dMed1.Controls.Add(Me.lblMedIcon_1_0)
        Me.f3dMed1.Controls.Add(Me.cmdMed1)
        Me.f3dMed1.Controls.Add(Me.txtMed_1_4)
        Me.f3dMed1.Controls.Add(Me.txtMed_1_0)
        Me.f3dMed1.Controls.Add(Me.hsbMed1)
        Me.f3dMed1.Controls.Add(Me.vsbMed1)
        Me.f3dMed1.Controls.Add(Me.txtMed_1_1)
        Me.f3dMed1.Controls.Add(Me.txtMed_1_2)
        Me.f3dMed1.Controls.Add(Me.txtMed_1_3)
        Me.f3dMed1.Controls.Add(Me.lblMed1Num)
        Me.f3dMed1.Controls.Add(Me.lblMed1Capt)
        Me.f3dMed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dMed1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dMed1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dMed1.Location = New System.Drawing.Point(112, 184)
        Me.f3dMed1.Name = "f3dMed1"
        Me.f3dMed1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dMed1.Size = New System.Drawing.Size(440, 104)
        Me.f3dMed1.TabIndex = 186
        Me.f3dMed1.Visible = False
        '
        'lblMedIcon_1_4
        '
        Me.lblMedIcon_1_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_1_4.ImageKey = "MedTypePho16x16.bmp"
        Me.lblMedIcon_1_4.ImageList = Me.imlMedia
        Me.lblMedIcon_1_4.Location = New System.Drawing.Point(8, 52)
        Me.lblMedIcon_1_4.Name = "lblMedIcon_1_4"
        Me.lblMedIcon_1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_1_4.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_1_4.TabIndex = 193
        '
        'imlMedia
        '
        Me.imlMedia.ImageStream = CType(resources.GetObject("imlMedia.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMedia.TransparentColor = System.Drawing.Color.White
        Me.imlMedia.Images.SetKeyName(0, "MedTypeVid16x16.bmp")
        Me.imlMedia.Images.SetKeyName(1, "MedTypeAud16x16.bmp")
        Me.imlMedia.Images.SetKeyName(2, "MedTypePho16x16.bmp")
        Me.imlMedia.Images.SetKeyName(3, "MedTypePic16x16.bmp")
        Me.imlMedia.Images.SetKeyName(4, "MedTypeTxt16x16.bmp")
        '
        'lblMedIcon_1_3
        '
        Me.lblMedIcon_1_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_1_3.ImageKey = "MedTypeTxt16x16.bmp"
        Me.lblMedIcon_1_3.ImageList = Me.imlMedia
        Me.lblMedIcon_1_3.Location = New System.Drawing.Point(212, 36)
        Me.lblMedIcon_1_3.Name = "lblMedIcon_1_3"
        Me.lblMedIcon_1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_1_3.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_1_3.TabIndex = 192
        '
        'lblMedIcon_1_2
        '
        Me.lblMedIcon_1_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_1_2.ImageKey = "MedTypeVid16x16.bmp"
        Me.lblMedIcon_1_2.ImageList = Me.imlMedia
        Me.lblMedIcon_1_2.Location = New System.Drawing.Point(212, 20)
        Me.lblMedIcon_1_2.Name = "lblMedIcon_1_2"
        Me.lblMedIcon_1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_1_2.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_1_2.TabIndex = 191
        '
        'lblMedIcon_1_1
        '
        Me.lblMedIcon_1_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_1_1.ImageKey = "MedTypePic16x16.bmp"
        Me.lblMedIcon_1_1.ImageList = Me.imlMedia
        Me.lblMedIcon_1_1.Location = New System.Drawing.Point(8, 36)
        Me.lblMedIcon_1_1.Name = "lblMedIcon_1_1"
        Me.lblMedIcon_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_1_1.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_1_1.TabIndex = 190
        '
        'lblMedIcon_1_0
        '
        Me.lblMedIcon_1_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_1_0.ImageKey = "MedTypeAud16x16.bmp"
        Me.lblMedIcon_1_0.ImageList = Me.imlMedia
        Me.lblMedIcon_1_0.Location = New System.Drawing.Point(8, 20)
        Me.lblMedIcon_1_0.Name = "lblMedIcon_1_0"
        Me.lblMedIcon_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_1_0.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_1_0.TabIndex = 189
        '
        'cmdMed1
        '
        Me.cmdMed1.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdMed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMed1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMed1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdMed1.Location = New System.Drawing.Point(8, 72)
        Me.cmdMed1.Name = "cmdMed1"
        Me.cmdMed1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMed1.Size = New System.Drawing.Size(64, 22)
        Me.cmdMed1.TabIndex = 92
        Me.cmdMed1.Text = "Menü &1§00630§"
        Me.cmdMed1.UseVisualStyleBackColor = False
        '
        'txtMed_1_4
        '
        Me.txtMed_1_4.AcceptsReturn = True
        Me.txtMed_1_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_1_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_1_4.Location = New System.Drawing.Point(28, 52)
        Me.txtMed_1_4.MaxLength = 0
        Me.txtMed_1_4.Name = "txtMed_1_4"
        Me.txtMed_1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_1_4.Size = New System.Drawing.Size(380, 13)
        Me.txtMed_1_4.TabIndex = 90
        '
        'txtMed_1_0
        '
        Me.txtMed_1_0.AcceptsReturn = True
        Me.txtMed_1_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_1_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_1_0.Location = New System.Drawing.Point(28, 20)
        Me.txtMed_1_0.MaxLength = 0
        Me.txtMed_1_0.Name = "txtMed_1_0"
        Me.txtMed_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_1_0.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_1_0.TabIndex = 82
        '
        'hsbMed1
        '
        Me.hsbMed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.hsbMed1.LargeChange = 1
        Me.hsbMed1.Location = New System.Drawing.Point(124, 78)
        Me.hsbMed1.Maximum = 1
        Me.hsbMed1.Minimum = 1
        Me.hsbMed1.Name = "hsbMed1"
        Me.hsbMed1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hsbMed1.Size = New System.Drawing.Size(284, 13)
        Me.hsbMed1.TabIndex = 93
        Me.hsbMed1.TabStop = True
        Me.hsbMed1.Value = 1
        '
        'vsbMed1
        '
        Me.vsbMed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbMed1.LargeChange = 1
        Me.vsbMed1.Location = New System.Drawing.Point(416, 19)
        Me.vsbMed1.Maximum = 1
        Me.vsbMed1.Minimum = 1
        Me.vsbMed1.Name = "vsbMed1"
        Me.vsbMed1.Size = New System.Drawing.Size(13, 72)
        Me.vsbMed1.TabIndex = 94
        Me.vsbMed1.TabStop = True
        Me.vsbMed1.Value = 1
        '
        'txtMed_1_1
        '
        Me.txtMed_1_1.AcceptsReturn = True
        Me.txtMed_1_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_1_1.Location = New System.Drawing.Point(28, 36)
        Me.txtMed_1_1.MaxLength = 0
        Me.txtMed_1_1.Name = "txtMed_1_1"
        Me.txtMed_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_1_1.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_1_1.TabIndex = 84
        '
        'txtMed_1_2
        '
        Me.txtMed_1_2.AcceptsReturn = True
        Me.txtMed_1_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_1_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_1_2.Location = New System.Drawing.Point(232, 20)
        Me.txtMed_1_2.MaxLength = 0
        Me.txtMed_1_2.Name = "txtMed_1_2"
        Me.txtMed_1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_1_2.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_1_2.TabIndex = 86
        '
        'txtMed_1_3
        '
        Me.txtMed_1_3.AcceptsReturn = True
        Me.txtMed_1_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_1_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_1_3.Location = New System.Drawing.Point(232, 36)
        Me.txtMed_1_3.MaxLength = 0
        Me.txtMed_1_3.Name = "txtMed_1_3"
        Me.txtMed_1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_1_3.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_1_3.TabIndex = 88
        '
        'lblMed1Num
        '
        Me.lblMed1Num.BackColor = System.Drawing.SystemColors.Control
        Me.lblMed1Num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMed1Num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMed1Num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMed1Num.Location = New System.Drawing.Point(80, 78)
        Me.lblMed1Num.Name = "lblMed1Num"
        Me.lblMed1Num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMed1Num.Size = New System.Drawing.Size(41, 17)
        Me.lblMed1Num.TabIndex = 188
        Me.lblMed1Num.Text = "1 / 1"
        Me.lblMed1Num.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMed1Capt
        '
        Me.lblMed1Capt.AutoSize = True
        Me.lblMed1Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblMed1Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMed1Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMed1Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMed1Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblMed1Capt.Name = "lblMed1Capt"
        Me.lblMed1Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMed1Capt.Size = New System.Drawing.Size(96, 16)
        Me.lblMed1Capt.TabIndex = 187
        Me.lblMed1Capt.Text = "Media§00631§"
        '
        'f3dMed2
        '
        Me.f3dMed2.BackColor = System.Drawing.SystemColors.Control
        Me.f3dMed2.Controls.Add(Me.lblMedIcon_2_4)
        Me.f3dMed2.Controls.Add(Me.lblMedIcon_2_3)
        Me.f3dMed2.Controls.Add(Me.lblMedIcon_2_2)
        Me.f3dMed2.Controls.Add(Me.lblMedIcon_2_1)
        Me.f3dMed2.Controls.Add(Me.lblMedIcon_2_0)
        Me.f3dMed2.Controls.Add(Me.cmdMed2)
        Me.f3dMed2.Controls.Add(Me.txtMed_2_4)
        Me.f3dMed2.Controls.Add(Me.txtMed_2_0)
        Me.f3dMed2.Controls.Add(Me.txtMed_2_1)
        Me.f3dMed2.Controls.Add(Me.txtMed_2_2)
        Me.f3dMed2.Controls.Add(Me.txtMed_2_3)
        Me.f3dMed2.Controls.Add(Me.hsbMed2)
        Me.f3dMed2.Controls.Add(Me.vsbMed2)
        Me.f3dMed2.Controls.Add(Me.lblMed2Num)
        Me.f3dMed2.Controls.Add(Me.lblMed2Capt)
        Me.f3dMed2.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dMed2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dMed2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dMed2.Location = New System.Drawing.Point(552, 184)
        Me.f3dMed2.Name = "f3dMed2"
        Me.f3dMed2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dMed2.Size = New System.Drawing.Size(440, 104)
        Me.f3dMed2.TabIndex = 183
        Me.f3dMed2.Visible = False
        '
        'lblMedIcon_2_4
        '
        Me.lblMedIcon_2_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_2_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_2_4.ImageKey = "MedTypePho16x16.bmp"
        Me.lblMedIcon_2_4.ImageList = Me.imlMedia
        Me.lblMedIcon_2_4.Location = New System.Drawing.Point(8, 52)
        Me.lblMedIcon_2_4.Name = "lblMedIcon_2_4"
        Me.lblMedIcon_2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_2_4.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_2_4.TabIndex = 198
        '
        'lblMedIcon_2_3
        '
        Me.lblMedIcon_2_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_2_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_2_3.ImageKey = "MedTypeTxt16x16.bmp"
        Me.lblMedIcon_2_3.ImageList = Me.imlMedia
        Me.lblMedIcon_2_3.Location = New System.Drawing.Point(212, 36)
        Me.lblMedIcon_2_3.Name = "lblMedIcon_2_3"
        Me.lblMedIcon_2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_2_3.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_2_3.TabIndex = 197
        '
        'lblMedIcon_2_2
        '
        Me.lblMedIcon_2_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_2_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_2_2.ImageKey = "MedTypeVid16x16.bmp"
        Me.lblMedIcon_2_2.ImageList = Me.imlMedia
        Me.lblMedIcon_2_2.Location = New System.Drawing.Point(212, 20)
        Me.lblMedIcon_2_2.Name = "lblMedIcon_2_2"
        Me.lblMedIcon_2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_2_2.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_2_2.TabIndex = 196
        '
        'lblMedIcon_2_1
        '
        Me.lblMedIcon_2_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_2_1.ImageKey = "MedTypePic16x16.bmp"
        Me.lblMedIcon_2_1.ImageList = Me.imlMedia
        Me.lblMedIcon_2_1.Location = New System.Drawing.Point(8, 36)
        Me.lblMedIcon_2_1.Name = "lblMedIcon_2_1"
        Me.lblMedIcon_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_2_1.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_2_1.TabIndex = 195
        '
        'lblMedIcon_2_0
        '
        Me.lblMedIcon_2_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblMedIcon_2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMedIcon_2_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedIcon_2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMedIcon_2_0.ImageKey = "MedTypeAud16x16.bmp"
        Me.lblMedIcon_2_0.ImageList = Me.imlMedia
        Me.lblMedIcon_2_0.Location = New System.Drawing.Point(8, 20)
        Me.lblMedIcon_2_0.Name = "lblMedIcon_2_0"
        Me.lblMedIcon_2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMedIcon_2_0.Size = New System.Drawing.Size(16, 16)
        Me.lblMedIcon_2_0.TabIndex = 194
        '
        'cmdMed2
        '
        Me.cmdMed2.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdMed2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMed2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMed2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdMed2.Location = New System.Drawing.Point(8, 72)
        Me.cmdMed2.Name = "cmdMed2"
        Me.cmdMed2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMed2.Size = New System.Drawing.Size(64, 22)
        Me.cmdMed2.TabIndex = 106
        Me.cmdMed2.Text = "Menü &2§00632§"
        Me.cmdMed2.UseVisualStyleBackColor = False
        '
        'txtMed_2_4
        '
        Me.txtMed_2_4.AcceptsReturn = True
        Me.txtMed_2_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_2_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_2_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_2_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_2_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_2_4.Location = New System.Drawing.Point(28, 52)
        Me.txtMed_2_4.MaxLength = 0
        Me.txtMed_2_4.Name = "txtMed_2_4"
        Me.txtMed_2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_2_4.Size = New System.Drawing.Size(380, 13)
        Me.txtMed_2_4.TabIndex = 104
        '
        'txtMed_2_0
        '
        Me.txtMed_2_0.AcceptsReturn = True
        Me.txtMed_2_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_2_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_2_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_2_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_2_0.Location = New System.Drawing.Point(28, 20)
        Me.txtMed_2_0.MaxLength = 0
        Me.txtMed_2_0.Name = "txtMed_2_0"
        Me.txtMed_2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_2_0.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_2_0.TabIndex = 96
        '
        'txtMed_2_1
        '
        Me.txtMed_2_1.AcceptsReturn = True
        Me.txtMed_2_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_2_1.Location = New System.Drawing.Point(28, 36)
        Me.txtMed_2_1.MaxLength = 0
        Me.txtMed_2_1.Name = "txtMed_2_1"
        Me.txtMed_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_2_1.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_2_1.TabIndex = 98
        '
        'txtMed_2_2
        '
        Me.txtMed_2_2.AcceptsReturn = True
        Me.txtMed_2_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_2_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_2_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_2_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_2_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_2_2.Location = New System.Drawing.Point(232, 20)
        Me.txtMed_2_2.MaxLength = 0
        Me.txtMed_2_2.Name = "txtMed_2_2"
        Me.txtMed_2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_2_2.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_2_2.TabIndex = 100
        '
        'txtMed_2_3
        '
        Me.txtMed_2_3.AcceptsReturn = True
        Me.txtMed_2_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed_2_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMed_2_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed_2_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMed_2_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed_2_3.Location = New System.Drawing.Point(232, 36)
        Me.txtMed_2_3.MaxLength = 0
        Me.txtMed_2_3.Name = "txtMed_2_3"
        Me.txtMed_2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed_2_3.Size = New System.Drawing.Size(176, 13)
        Me.txtMed_2_3.TabIndex = 102
        '
        'hsbMed2
        '
        Me.hsbMed2.Cursor = System.Windows.Forms.Cursors.Default
        Me.hsbMed2.LargeChange = 1
        Me.hsbMed2.Location = New System.Drawing.Point(124, 78)
        Me.hsbMed2.Maximum = 1
        Me.hsbMed2.Minimum = 1
        Me.hsbMed2.Name = "hsbMed2"
        Me.hsbMed2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hsbMed2.Size = New System.Drawing.Size(284, 13)
        Me.hsbMed2.TabIndex = 107
        Me.hsbMed2.TabStop = True
        Me.hsbMed2.Value = 1
        '
        'vsbMed2
        '
        Me.vsbMed2.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbMed2.LargeChange = 1
        Me.vsbMed2.Location = New System.Drawing.Point(416, 19)
        Me.vsbMed2.Maximum = 1
        Me.vsbMed2.Minimum = 1
        Me.vsbMed2.Name = "vsbMed2"
        Me.vsbMed2.Size = New System.Drawing.Size(13, 72)
        Me.vsbMed2.TabIndex = 108
        Me.vsbMed2.TabStop = True
        Me.vsbMed2.Value = 1
        '
        'lblMed2Num
        '
        Me.lblMed2Num.BackColor = System.Drawing.SystemColors.Control
        Me.lblMed2Num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMed2Num.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMed2Num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMed2Num.Location = New System.Drawing.Point(80, 78)
        Me.lblMed2Num.Name = "lblMed2Num"
        Me.lblMed2Num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMed2Num.Size = New System.Drawing.Size(41, 17)
        Me.lblMed2Num.TabIndex = 185
        Me.lblMed2Num.Text = "1 / 1"
        Me.lblMed2Num.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMed2Capt
        '
        Me.lblMed2Capt.AutoSize = True
        Me.lblMed2Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblMed2Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMed2Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMed2Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMed2Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblMed2Capt.Name = "lblMed2Capt"
        Me.lblMed2Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMed2Capt.Size = New System.Drawing.Size(96, 16)
        Me.lblMed2Capt.TabIndex = 184
        Me.lblMed2Capt.Text = "Media§00633§"
        '
        'f3dView1
        '
        Me.f3dView1.BackColor = System.Drawing.SystemColors.Control
        Me.f3dView1.Controls.Add(Me.vsbView_1)
        Me.f3dView1.Controls.Add(Me.picView_1)
        Me.f3dView1.Controls.Add(Me.lblView1Capt)
        Me.f3dView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dView1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dView1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dView1.Location = New System.Drawing.Point(112, 296)
        Me.f3dView1.Name = "f3dView1"
        Me.f3dView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dView1.Size = New System.Drawing.Size(440, 49)
        Me.f3dView1.TabIndex = 190
        Me.f3dView1.Visible = False
        '
        'vsbView_1
        '
        Me.vsbView_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbView_1.LargeChange = 1
        Me.vsbView_1.Location = New System.Drawing.Point(416, 20)
        Me.vsbView_1.Maximum = 32767
        Me.vsbView_1.Name = "vsbView_1"
        Me.vsbView_1.Size = New System.Drawing.Size(13, 21)
        Me.vsbView_1.TabIndex = 77
        Me.vsbView_1.Visible = False
        '
        'picView_1
        '
        Me.picView_1.BackColor = System.Drawing.SystemColors.Window
        Me.picView_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picView_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picView_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picView_1.Location = New System.Drawing.Point(8, 20)
        Me.picView_1.Name = "picView_1"
        Me.picView_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picView_1.Size = New System.Drawing.Size(408, 21)
        Me.picView_1.TabIndex = 76
        Me.picView_1.TabStop = False
        '
        'lblView1Capt
        '
        Me.lblView1Capt.AutoSize = True
        Me.lblView1Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblView1Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblView1Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblView1Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblView1Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblView1Capt.Name = "lblView1Capt"
        Me.lblView1Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblView1Capt.Size = New System.Drawing.Size(116, 16)
        Me.lblView1Capt.TabIndex = 75
        Me.lblView1Capt.Text = "Vorschau§00634§"
        '
        'f3dView2
        '
        Me.f3dView2.BackColor = System.Drawing.SystemColors.Control
        Me.f3dView2.Controls.Add(Me.vsbView_2)
        Me.f3dView2.Controls.Add(Me.picView_2)
        Me.f3dView2.Controls.Add(Me.lblView2Capt)
        Me.f3dView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dView2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dView2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dView2.Location = New System.Drawing.Point(552, 296)
        Me.f3dView2.Name = "f3dView2"
        Me.f3dView2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dView2.Size = New System.Drawing.Size(440, 49)
        Me.f3dView2.TabIndex = 189
        Me.f3dView2.Visible = False
        '
        'vsbView_2
        '
        Me.vsbView_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbView_2.LargeChange = 1
        Me.vsbView_2.Location = New System.Drawing.Point(416, 20)
        Me.vsbView_2.Maximum = 32767
        Me.vsbView_2.Name = "vsbView_2"
        Me.vsbView_2.Size = New System.Drawing.Size(13, 21)
        Me.vsbView_2.TabIndex = 80
        Me.vsbView_2.Visible = False
        '
        'picView_2
        '
        Me.picView_2.BackColor = System.Drawing.SystemColors.Window
        Me.picView_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picView_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picView_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picView_2.Location = New System.Drawing.Point(8, 20)
        Me.picView_2.Name = "picView_2"
        Me.picView_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picView_2.Size = New System.Drawing.Size(408, 21)
        Me.picView_2.TabIndex = 79
        Me.picView_2.TabStop = False
        '
        'lblView2Capt
        '
        Me.lblView2Capt.AutoSize = True
        Me.lblView2Capt.BackColor = System.Drawing.SystemColors.Control
        Me.lblView2Capt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblView2Capt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblView2Capt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblView2Capt.Location = New System.Drawing.Point(8, 0)
        Me.lblView2Capt.Name = "lblView2Capt"
        Me.lblView2Capt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblView2Capt.Size = New System.Drawing.Size(116, 16)
        Me.lblView2Capt.TabIndex = 78
        Me.lblView2Capt.Text = "Vorschau§00635§"
        '
        'f3dTab
        '
        Me.f3dTab.BackColor = System.Drawing.SystemColors.Control
        Me.f3dTab.Controls.Add(Me.cboCatEntry_1)
        Me.f3dTab.Controls.Add(Me.cboCatField_1)
        Me.f3dTab.Controls.Add(Me.lblTabCapt)
        Me.f3dTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dTab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dTab.Location = New System.Drawing.Point(112, 352)
        Me.f3dTab.Name = "f3dTab"
        Me.f3dTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dTab.Size = New System.Drawing.Size(880, 49)
        Me.f3dTab.TabIndex = 182
        Me.f3dTab.Visible = False
        '
        'cboCatEntry_1
        '
        Me.cboCatEntry_1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCatEntry_1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCatEntry_1.BackColor = System.Drawing.SystemColors.Window
        Me.cboCatEntry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCatEntry_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCatEntry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCatEntry_1.FormattingEnabled = True
        Me.cboCatEntry_1.Location = New System.Drawing.Point(109, 18)
        Me.cboCatEntry_1.Name = "cboCatEntry_1"
        Me.cboCatEntry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCatEntry_1.Size = New System.Drawing.Size(755, 22)
        Me.cboCatEntry_1.TabIndex = 111
        '
        'cboCatField_1
        '
        Me.cboCatField_1.BackColor = System.Drawing.SystemColors.Window
        Me.cboCatField_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCatField_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatField_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCatField_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCatField_1.FormattingEnabled = True
        Me.cboCatField_1.Location = New System.Drawing.Point(8, 18)
        Me.cboCatField_1.Name = "cboCatField_1"
        Me.cboCatField_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCatField_1.Size = New System.Drawing.Size(100, 22)
        Me.cboCatField_1.TabIndex = 110
        '
        'lblTabCapt
        '
        Me.lblTabCapt.AutoSize = True
        Me.lblTabCapt.BackColor = System.Drawing.SystemColors.Control
        Me.lblTabCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTabCapt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabCapt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTabCapt.Location = New System.Drawing.Point(8, 0)
        Me.lblTabCapt.Name = "lblTabCapt"
        Me.lblTabCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTabCapt.Size = New System.Drawing.Size(127, 16)
        Me.lblTabCapt.TabIndex = 109
        Me.lblTabCapt.Text = "Kategorien§00636§"
        '
        'f3dSearch
        '
        Me.f3dSearch.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dSearch.Controls.Add(Me.chkSearchFullWord)
        Me.f3dSearch.Controls.Add(Me.txtSearch)
        Me.f3dSearch.Controls.Add(Me.cboSpecialChar)
        Me.f3dSearch.Controls.Add(Me.chkSearchCase)
        Me.f3dSearch.Controls.Add(Me.f3dSearchOpt)
        Me.f3dSearch.Controls.Add(Me.cboSearchDirec)
        Me.f3dSearch.Controls.Add(Me.cboSearchFont)
        Me.f3dSearch.Controls.Add(Me.cboReplaceFont)
        Me.f3dSearch.Controls.Add(Me.txtReplace)
        Me.f3dSearch.Controls.Add(Me.lblSearchFor)
        Me.f3dSearch.Controls.Add(Me.lblReplace)
        Me.f3dSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dSearch.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dSearch.Location = New System.Drawing.Point(112, 408)
        Me.f3dSearch.Name = "f3dSearch"
        Me.f3dSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dSearch.Size = New System.Drawing.Size(880, 92)
        Me.f3dSearch.TabIndex = 181
        Me.f3dSearch.Visible = False
        '
        'chkSearchFullWord
        '
        Me.chkSearchFullWord.AutoSize = True
        Me.chkSearchFullWord.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchFullWord.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchFullWord.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchFullWord.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchFullWord.Location = New System.Drawing.Point(296, 56)
        Me.chkSearchFullWord.Name = "chkSearchFullWord"
        Me.chkSearchFullWord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchFullWord.Size = New System.Drawing.Size(189, 18)
        Me.chkSearchFullWord.TabIndex = 124
        Me.chkSearchFullWord.Text = "Nur ganzes Wort suchen§00637§"
        Me.chkSearchFullWord.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearch.HideSelection = False
        Me.txtSearch.Location = New System.Drawing.Point(62, 8)
        Me.txtSearch.MaxLength = 0
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch.Size = New System.Drawing.Size(434, 20)
        Me.txtSearch.TabIndex = 113
        '
        'cboSpecialChar
        '
        Me.cboSpecialChar.BackColor = System.Drawing.SystemColors.Window
        Me.cboSpecialChar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSpecialChar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSpecialChar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSpecialChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpecialChar.FormattingEnabled = True
        Me.cboSpecialChar.Location = New System.Drawing.Point(64, 32)
        Me.cboSpecialChar.Name = "cboSpecialChar"
        Me.cboSpecialChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSpecialChar.Size = New System.Drawing.Size(434, 22)
        Me.cboSpecialChar.TabIndex = 116
        '
        'chkSearchCase
        '
        Me.chkSearchCase.AutoSize = True
        Me.chkSearchCase.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchCase.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchCase.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchCase.Location = New System.Drawing.Point(64, 56)
        Me.chkSearchCase.Name = "chkSearchCase"
        Me.chkSearchCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchCase.Size = New System.Drawing.Size(231, 18)
        Me.chkSearchCase.TabIndex = 123
        Me.chkSearchCase.Text = "Groß- / Kleinschreibung beachten§00648§"
        Me.chkSearchCase.UseVisualStyleBackColor = False
        '
        'f3dSearchOpt
        '
        Me.f3dSearchOpt.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchLang_1)
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchLang_2)
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchTab)
        Me.f3dSearchOpt.Controls.Add(Me.cmdSearch)
        Me.f3dSearchOpt.Controls.Add(Me.cmdReplace)
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchMed)
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchAdd)
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchPhr)
        Me.f3dSearchOpt.Controls.Add(Me.chkSearchWrd)
        Me.f3dSearchOpt.Controls.Add(Me.cmdReplaceAll)
        Me.f3dSearchOpt.Controls.Add(Me.lblSearchPos)
        Me.f3dSearchOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dSearchOpt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dSearchOpt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dSearchOpt.Location = New System.Drawing.Point(632, 8)
        Me.f3dSearchOpt.Name = "f3dSearchOpt"
        Me.f3dSearchOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dSearchOpt.Size = New System.Drawing.Size(241, 73)
        Me.f3dSearchOpt.TabIndex = 201
        '
        'chkSearchLang_1
        '
        Me.chkSearchLang_1.AutoSize = True
        Me.chkSearchLang_1.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchLang_1.Checked = True
        Me.chkSearchLang_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSearchLang_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchLang_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchLang_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchLang_1.Location = New System.Drawing.Point(152, 0)
        Me.chkSearchLang_1.Name = "chkSearchLang_1"
        Me.chkSearchLang_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchLang_1.Size = New System.Drawing.Size(118, 18)
        Me.chkSearchLang_1.TabIndex = 129
        Me.chkSearchLang_1.Text = "Sprache 1§00640§"
        Me.chkSearchLang_1.UseVisualStyleBackColor = False
        '
        'chkSearchLang_2
        '
        Me.chkSearchLang_2.AutoSize = True
        Me.chkSearchLang_2.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchLang_2.Checked = True
        Me.chkSearchLang_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSearchLang_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchLang_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchLang_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchLang_2.Location = New System.Drawing.Point(152, 16)
        Me.chkSearchLang_2.Name = "chkSearchLang_2"
        Me.chkSearchLang_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchLang_2.Size = New System.Drawing.Size(118, 18)
        Me.chkSearchLang_2.TabIndex = 130
        Me.chkSearchLang_2.Text = "Sprache 2§00641§"
        Me.chkSearchLang_2.UseVisualStyleBackColor = False
        '
        'chkSearchTab
        '
        Me.chkSearchTab.AutoSize = True
        Me.chkSearchTab.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchTab.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchTab.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchTab.Location = New System.Drawing.Point(152, 32)
        Me.chkSearchTab.Name = "chkSearchTab"
        Me.chkSearchTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchTab.Size = New System.Drawing.Size(120, 18)
        Me.chkSearchTab.TabIndex = 131
        Me.chkSearchTab.Text = "Kategorien§00642§"
        Me.chkSearchTab.UseVisualStyleBackColor = False
        Me.chkSearchTab.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdSearch.Location = New System.Drawing.Point(0, 0)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(81, 22)
        Me.cmdSearch.TabIndex = 115
        Me.cmdSearch.Text = "Suc&hen§00638§"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'cmdReplace
        '
        Me.cmdReplace.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdReplace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReplace.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReplace.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdReplace.Location = New System.Drawing.Point(0, 24)
        Me.cmdReplace.Name = "cmdReplace"
        Me.cmdReplace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReplace.Size = New System.Drawing.Size(81, 22)
        Me.cmdReplace.TabIndex = 121
        Me.cmdReplace.Text = "E&rsetzen§00639§"
        Me.cmdReplace.UseVisualStyleBackColor = False
        Me.cmdReplace.Visible = False
        '
        'chkSearchMed
        '
        Me.chkSearchMed.AutoSize = True
        Me.chkSearchMed.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchMed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchMed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchMed.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchMed.Location = New System.Drawing.Point(88, 48)
        Me.chkSearchMed.Name = "chkSearchMed"
        Me.chkSearchMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchMed.Size = New System.Drawing.Size(96, 18)
        Me.chkSearchMed.TabIndex = 128
        Me.chkSearchMed.Text = "Media§00643§"
        Me.chkSearchMed.UseVisualStyleBackColor = False
        '
        'chkSearchAdd
        '
        Me.chkSearchAdd.AutoSize = True
        Me.chkSearchAdd.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchAdd.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchAdd.Location = New System.Drawing.Point(88, 32)
        Me.chkSearchAdd.Name = "chkSearchAdd"
        Me.chkSearchAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchAdd.Size = New System.Drawing.Size(102, 18)
        Me.chkSearchAdd.TabIndex = 127
        Me.chkSearchAdd.Text = "Zusatz§00644§"
        Me.chkSearchAdd.UseVisualStyleBackColor = False
        '
        'chkSearchPhr
        '
        Me.chkSearchPhr.AutoSize = True
        Me.chkSearchPhr.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchPhr.Checked = True
        Me.chkSearchPhr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSearchPhr.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchPhr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchPhr.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchPhr.Location = New System.Drawing.Point(88, 16)
        Me.chkSearchPhr.Name = "chkSearchPhr"
        Me.chkSearchPhr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchPhr.Size = New System.Drawing.Size(96, 18)
        Me.chkSearchPhr.TabIndex = 126
        Me.chkSearchPhr.Text = "Sätze§00645§"
        Me.chkSearchPhr.UseVisualStyleBackColor = False
        '
        'chkSearchWrd
        '
        Me.chkSearchWrd.AutoSize = True
        Me.chkSearchWrd.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearchWrd.Checked = True
        Me.chkSearchWrd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSearchWrd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchWrd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchWrd.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearchWrd.Location = New System.Drawing.Point(88, 0)
        Me.chkSearchWrd.Name = "chkSearchWrd"
        Me.chkSearchWrd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchWrd.Size = New System.Drawing.Size(101, 18)
        Me.chkSearchWrd.TabIndex = 125
        Me.chkSearchWrd.Text = "Wörter§00646§"
        Me.chkSearchWrd.UseVisualStyleBackColor = False
        '
        'cmdReplaceAll
        '
        Me.cmdReplaceAll.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdReplaceAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReplaceAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReplaceAll.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdReplaceAll.Location = New System.Drawing.Point(0, 48)
        Me.cmdReplaceAll.Name = "cmdReplaceAll"
        Me.cmdReplaceAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReplaceAll.Size = New System.Drawing.Size(81, 22)
        Me.cmdReplaceAll.TabIndex = 122
        Me.cmdReplaceAll.Text = "A&lle ersetzen§00647§"
        Me.cmdReplaceAll.UseVisualStyleBackColor = False
        Me.cmdReplaceAll.Visible = False
        '
        'lblSearchPos
        '
        Me.lblSearchPos.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSearchPos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchPos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchPos.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSearchPos.Location = New System.Drawing.Point(0, 28)
        Me.lblSearchPos.Name = "lblSearchPos"
        Me.lblSearchPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchPos.Size = New System.Drawing.Size(81, 17)
        Me.lblSearchPos.TabIndex = 202
        Me.lblSearchPos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboSearchDirec
        '
        Me.cboSearchDirec.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearchDirec.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchDirec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchDirec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchDirec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchDirec.FormattingEnabled = True
        Me.cboSearchDirec.Location = New System.Drawing.Point(504, 32)
        Me.cboSearchDirec.Name = "cboSearchDirec"
        Me.cboSearchDirec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchDirec.Size = New System.Drawing.Size(120, 22)
        Me.cboSearchDirec.TabIndex = 117
        '
        'cboSearchFont
        '
        Me.cboSearchFont.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearchFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchFont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchFont.FormattingEnabled = True
        Me.cboSearchFont.Location = New System.Drawing.Point(504, 8)
        Me.cboSearchFont.Name = "cboSearchFont"
        Me.cboSearchFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchFont.Size = New System.Drawing.Size(120, 22)
        Me.cboSearchFont.TabIndex = 114
        '
        'cboReplaceFont
        '
        Me.cboReplaceFont.BackColor = System.Drawing.SystemColors.Window
        Me.cboReplaceFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboReplaceFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReplaceFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReplaceFont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboReplaceFont.FormattingEnabled = True
        Me.cboReplaceFont.Location = New System.Drawing.Point(504, 56)
        Me.cboReplaceFont.Name = "cboReplaceFont"
        Me.cboReplaceFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReplaceFont.Size = New System.Drawing.Size(120, 22)
        Me.cboReplaceFont.TabIndex = 120
        Me.cboReplaceFont.Visible = False
        '
        'txtReplace
        '
        Me.txtReplace.AcceptsReturn = True
        Me.txtReplace.BackColor = System.Drawing.SystemColors.Window
        Me.txtReplace.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReplace.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReplace.HideSelection = False
        Me.txtReplace.Location = New System.Drawing.Point(64, 56)
        Me.txtReplace.MaxLength = 0
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReplace.Size = New System.Drawing.Size(432, 20)
        Me.txtReplace.TabIndex = 119
        Me.txtReplace.Visible = False
        '
        'lblSearchFor
        '
        Me.lblSearchFor.AutoSize = True
        Me.lblSearchFor.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSearchFor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchFor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchFor.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSearchFor.Location = New System.Drawing.Point(8, 10)
        Me.lblSearchFor.Name = "lblSearchFor"
        Me.lblSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchFor.Size = New System.Drawing.Size(93, 14)
        Me.lblSearchFor.TabIndex = 112
        Me.lblSearchFor.Text = "S&uchen:§00650§"
        '
        'lblReplace
        '
        Me.lblReplace.AutoSize = True
        Me.lblReplace.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblReplace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReplace.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplace.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblReplace.Location = New System.Drawing.Point(8, 58)
        Me.lblReplace.Name = "lblReplace"
        Me.lblReplace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReplace.Size = New System.Drawing.Size(95, 14)
        Me.lblReplace.TabIndex = 118
        Me.lblReplace.Text = "Ersetzen:§00649§"
        Me.lblReplace.Visible = False
        '
        'lblShpBorders
        '
        Me.lblShpBorders.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblShpBorders.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShpBorders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShpBorders.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblShpBorders.Location = New System.Drawing.Point(112, 0)
        Me.lblShpBorders.Name = "lblShpBorders"
        Me.lblShpBorders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShpBorders.Size = New System.Drawing.Size(880, 680)
        Me.lblShpBorders.TabIndex = 209
        '
        'chkAutoComma
        '
        Me.chkAutoComma.AutoSize = True
        Me.chkAutoComma.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkAutoComma.Checked = True
        Me.chkAutoComma.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoComma.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoComma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoComma.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkAutoComma.Location = New System.Drawing.Point(8, 440)
        Me.chkAutoComma.Name = "chkAutoComma"
        Me.chkAutoComma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoComma.Size = New System.Drawing.Size(132, 18)
        Me.chkAutoComma.TabIndex = 245
        Me.chkAutoComma.Text = "x,y;z trennen§00611§"
        Me.chkAutoComma.UseVisualStyleBackColor = False
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblHeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeight.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblHeight.Location = New System.Drawing.Point(8, 288)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeight.Size = New System.Drawing.Size(74, 14)
        Me.lblHeight.TabIndex = 28
        Me.lblHeight.Text = "Höhe§00612§"
        '
        'lblDisplay
        '
        Me.lblDisplay.AutoSize = True
        Me.lblDisplay.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblDisplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplay.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblDisplay.Location = New System.Drawing.Point(8, 312)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplay.Size = New System.Drawing.Size(81, 14)
        Me.lblDisplay.TabIndex = 32
        Me.lblDisplay.Text = "Schrift§00613§"
        '
        'chkSearch
        '
        Me.chkSearch.AutoSize = True
        Me.chkSearch.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearch.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSearch.Location = New System.Drawing.Point(8, 406)
        Me.chkSearch.Name = "chkSearch"
        Me.chkSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearch.Size = New System.Drawing.Size(105, 18)
        Me.chkSearch.TabIndex = 46
        Me.chkSearch.Text = "Suchen§00617§"
        Me.chkSearch.UseVisualStyleBackColor = False
        '
        'chkMed1
        '
        Me.chkMed1.AutoSize = True
        Me.chkMed1.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkMed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMed1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMed1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkMed1.Location = New System.Drawing.Point(8, 334)
        Me.chkMed1.Name = "chkMed1"
        Me.chkMed1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMed1.Size = New System.Drawing.Size(96, 18)
        Me.chkMed1.TabIndex = 40
        Me.chkMed1.Text = "Media§00618§"
        Me.chkMed1.UseVisualStyleBackColor = False
        '
        'chkAdd1
        '
        Me.chkAdd1.AutoSize = True
        Me.chkAdd1.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkAdd1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdd1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdd1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkAdd1.Location = New System.Drawing.Point(8, 262)
        Me.chkAdd1.Name = "chkAdd1"
        Me.chkAdd1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdd1.Size = New System.Drawing.Size(102, 18)
        Me.chkAdd1.TabIndex = 25
        Me.chkAdd1.Text = "Zusatz§00619§"
        Me.chkAdd1.UseVisualStyleBackColor = False
        '
        'chkVok1
        '
        Me.chkVok1.AutoSize = True
        Me.chkVok1.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkVok1.Checked = True
        Me.chkVok1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVok1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVok1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVok1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkVok1.Location = New System.Drawing.Point(8, 238)
        Me.chkVok1.Name = "chkVok1"
        Me.chkVok1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVok1.Size = New System.Drawing.Size(107, 18)
        Me.chkVok1.TabIndex = 21
        Me.chkVok1.Text = "Vokabel§00620§"
        Me.chkVok1.UseVisualStyleBackColor = False
        '
        'chkTab
        '
        Me.chkTab.AutoSize = True
        Me.chkTab.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkTab.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTab.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTab.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkTab.Location = New System.Drawing.Point(8, 382)
        Me.chkTab.Name = "chkTab"
        Me.chkTab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTab.Size = New System.Drawing.Size(114, 18)
        Me.chkTab.TabIndex = 43
        Me.chkTab.Text = "Kategorie§00623§"
        Me.chkTab.UseVisualStyleBackColor = False
        '
        'chkView1
        '
        Me.chkView1.AutoSize = True
        Me.chkView1.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkView1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkView1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkView1.Location = New System.Drawing.Point(8, 358)
        Me.chkView1.Name = "chkView1"
        Me.chkView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkView1.Size = New System.Drawing.Size(116, 18)
        Me.chkView1.TabIndex = 37
        Me.chkView1.Text = "Vorschau§00651§"
        Me.chkView1.UseVisualStyleBackColor = False
        '
        'lblShpVis
        '
        Me.lblShpVis.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblShpVis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShpVis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShpVis.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblShpVis.Location = New System.Drawing.Point(0, 0)
        Me.lblShpVis.Name = "lblShpVis"
        Me.lblShpVis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShpVis.Size = New System.Drawing.Size(113, 680)
        Me.lblShpVis.TabIndex = 206
        '
        'mnsMain
        '
        Me.mnsMain.BackColor = System.Drawing.SystemColors.Control
        Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuStructure, Me.mmuEditTable, Me.mmuEditEntry, Me.mmuCat, Me.mmuSelStyle, Me.mmuBook, Me.mmuInfo})
        Me.mnsMain.Location = New System.Drawing.Point(0, 0)
        Me.mnsMain.Name = "mnsMain"
        Me.mnsMain.Size = New System.Drawing.Size(1016, 24)
        Me.mnsMain.TabIndex = 180
        Me.mnsMain.Text = "MenuStrip1"
        '
        'mmuStructure
        '
        Me.mmuStructure.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuView, Me.mmuSort, Me.mmuFilter, Me.mmuSepChange, Me.mmuChange, Me.mmuTwins, Me.mmuSepOK, Me.mmuCancel, Me.mmuOK, Me.mmuSepZHebrew, Me.mmuZWav, Me.mmuZSHebrewToBwHebb, Me.mmuZSGreekToBwGrkl, Me.mmuZGreekToBwGrkl, Me.mmuSepZKeyInfo, Me.mmuZKeyInfoRead, Me.mmuZKeyInfoWrite, Me.mmuZFreq, Me.mmuSepZWords, Me.mmuZWordsRead, Me.mmuZWordsWrite, Me.mmuSepZRigPuz, Me.mmuZInsertEntry, Me.mmuZReplace})
        Me.mmuStructure.Name = "mmuStructure"
        Me.mmuStructure.Size = New System.Drawing.Size(130, 20)
        Me.mmuStructure.Text = "Vo&kabeltabelle§00652§"
        '
        'mmuView
        '
        Me.mmuView.Name = "mmuView"
        Me.mmuView.Size = New System.Drawing.Size(308, 22)
        Me.mmuView.Text = "&Ansicht§00653§"
        '
        'mmuSort
        '
        Me.mmuSort.Name = "mmuSort"
        Me.mmuSort.Size = New System.Drawing.Size(308, 22)
        Me.mmuSort.Text = "&Sortierung§00654§"
        '
        'mmuFilter
        '
        Me.mmuFilter.Name = "mmuFilter"
        Me.mmuFilter.Size = New System.Drawing.Size(308, 22)
        Me.mmuFilter.Text = "&Filter§00655§"
        '
        'mmuSepChange
        '
        Me.mmuSepChange.Name = "mmuSepChange"
        Me.mmuSepChange.Size = New System.Drawing.Size(305, 6)
        '
        'mmuChange
        '
        Me.mmuChange.Name = "mmuChange"
        Me.mmuChange.Size = New System.Drawing.Size(308, 22)
        Me.mmuChange.Text = "&Änderung§00656§"
        '
        'mmuTwins
        '
        Me.mmuTwins.Name = "mmuTwins"
        Me.mmuTwins.Size = New System.Drawing.Size(308, 22)
        Me.mmuTwins.Text = "&Doppelte suchen§00657§"
        '
        'mmuSepOK
        '
        Me.mmuSepOK.Name = "mmuSepOK"
        Me.mmuSepOK.Size = New System.Drawing.Size(305, 6)
        '
        'mmuCancel
        '
        Me.mmuCancel.Name = "mmuCancel"
        Me.mmuCancel.Size = New System.Drawing.Size(308, 22)
        Me.mmuCancel.Text = "Abbrechen§00658§"
        Me.mmuCancel.Visible = False
        '
        'mmuOK
        '
        Me.mmuOK.Name = "mmuOK"
        Me.mmuOK.Size = New System.Drawing.Size(308, 22)
        Me.mmuOK.Text = "&OK§00659§"
        '
        'mmuSepZHebrew
        '
        Me.mmuSepZHebrew.Name = "mmuSepZHebrew"
        Me.mmuSepZHebrew.Size = New System.Drawing.Size(305, 6)
        Me.mmuSepZHebrew.Visible = False
        '
        'mmuZWav
        '
        Me.mmuZWav.Name = "mmuZWav"
        Me.mmuZWav.Size = New System.Drawing.Size(308, 22)
        Me.mmuZWav.Text = "Vertonungsnamen erstellen§00660§"
        Me.mmuZWav.Visible = False
        '
        'mmuZSHebrewToBwHebb
        '
        Me.mmuZSHebrewToBwHebb.Name = "mmuZSHebrewToBwHebb"
        Me.mmuZSHebrewToBwHebb.Size = New System.Drawing.Size(308, 22)
        Me.mmuZSHebrewToBwHebb.Text = "SHebrew -> BwHebb wandeln§00661§"
        Me.mmuZSHebrewToBwHebb.Visible = False
        '
        'mmuZSGreekToBwGrkl
        '
        Me.mmuZSGreekToBwGrkl.Name = "mmuZSGreekToBwGrkl"
        Me.mmuZSGreekToBwGrkl.Size = New System.Drawing.Size(308, 22)
        Me.mmuZSGreekToBwGrkl.Text = "SGreek -> BwGrkl wandeln§00662§"
        Me.mmuZSGreekToBwGrkl.Visible = False
        '
        'mmuZGreekToBwGrkl
        '
        Me.mmuZGreekToBwGrkl.Name = "mmuZGreekToBwGrkl"
        Me.mmuZGreekToBwGrkl.Size = New System.Drawing.Size(308, 22)
        Me.mmuZGreekToBwGrkl.Text = "Greek -> BwGrkl wandeln§06380§"
        Me.mmuZGreekToBwGrkl.Visible = False
        '
        'mmuSepZKeyInfo
        '
        Me.mmuSepZKeyInfo.Name = "mmuSepZKeyInfo"
        Me.mmuSepZKeyInfo.Size = New System.Drawing.Size(305, 6)
        Me.mmuSepZKeyInfo.Visible = False
        '
        'mmuZKeyInfoRead
        '
        Me.mmuZKeyInfoRead.Name = "mmuZKeyInfoRead"
        Me.mmuZKeyInfoRead.Size = New System.Drawing.Size(308, 22)
        Me.mmuZKeyInfoRead.Text = "Kapitel- und Wortschatztabelle einlesen§00663§"
        Me.mmuZKeyInfoRead.Visible = False
        '
        'mmuZKeyInfoWrite
        '
        Me.mmuZKeyInfoWrite.Name = "mmuZKeyInfoWrite"
        Me.mmuZKeyInfoWrite.Size = New System.Drawing.Size(308, 22)
        Me.mmuZKeyInfoWrite.Text = "Kapitel- und Wortschatztabelle auffüllen§00664§"
        Me.mmuZKeyInfoWrite.Visible = False
        '
        'mmuZFreq
        '
        Me.mmuZFreq.Name = "mmuZFreq"
        Me.mmuZFreq.Size = New System.Drawing.Size(308, 22)
        Me.mmuZFreq.Text = "Häufigkeitsspalte erstellen§00665§"
        Me.mmuZFreq.Visible = False
        '
        'mmuSepZWords
        '
        Me.mmuSepZWords.Name = "mmuSepZWords"
        Me.mmuSepZWords.Size = New System.Drawing.Size(305, 6)
        Me.mmuSepZWords.Visible = False
        '
        'mmuZWordsRead
        '
        Me.mmuZWordsRead.Name = "mmuZWordsRead"
        Me.mmuZWordsRead.Size = New System.Drawing.Size(308, 22)
        Me.mmuZWordsRead.Text = "Stichwörter einlesen§00666§"
        Me.mmuZWordsRead.Visible = False
        '
        'mmuZWordsWrite
        '
        Me.mmuZWordsWrite.Name = "mmuZWordsWrite"
        Me.mmuZWordsWrite.Size = New System.Drawing.Size(308, 22)
        Me.mmuZWordsWrite.Text = "Stichwörter auffüllen§00667§"
        Me.mmuZWordsWrite.Visible = False
        '
        'mmuSepZRigPuz
        '
        Me.mmuSepZRigPuz.Name = "mmuSepZRigPuz"
        Me.mmuSepZRigPuz.Size = New System.Drawing.Size(305, 6)
        Me.mmuSepZRigPuz.Visible = False
        '
        'mmuZInsertEntry
        '
        Me.mmuZInsertEntry.Name = "mmuZInsertEntry"
        Me.mmuZInsertEntry.Size = New System.Drawing.Size(308, 22)
        Me.mmuZInsertEntry.Text = "Eintrag einfügen§00668§"
        Me.mmuZInsertEntry.Visible = False
        '
        'mmuZReplace
        '
        Me.mmuZReplace.Name = "mmuZReplace"
        Me.mmuZReplace.Size = New System.Drawing.Size(308, 22)
        Me.mmuZReplace.Text = "Ersetzung durchführen§00669§"
        Me.mmuZReplace.Visible = False
        '
        'mmuEditTable
        '
        Me.mmuEditTable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuEditTableFillDown, Me.mmuEditTableFillUp})
        Me.mmuEditTable.Name = "mmuEditTable"
        Me.mmuEditTable.Size = New System.Drawing.Size(83, 20)
        Me.mmuEditTable.Text = "&Bearbeiten§§"
        '
        'mmuEditTableFillDown
        '
        Me.mmuEditTableFillDown.Name = "mmuEditTableFillDown"
        Me.mmuEditTableFillDown.Size = New System.Drawing.Size(187, 22)
        Me.mmuEditTableFillDown.Text = "Nach &unten ausfüllen§§"
        '
        'mmuEditTableFillUp
        '
        Me.mmuEditTableFillUp.Name = "mmuEditTableFillUp"
        Me.mmuEditTableFillUp.Size = New System.Drawing.Size(187, 22)
        Me.mmuEditTableFillUp.Text = "Nach &oben ausfüllen§§"
        '
        'mmuEditEntry
        '
        Me.mmuEditEntry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuEditCut, Me.mmuEditCopy, Me.mmuEditPaste, Me.mmuEditPasteNoFormat, Me.mmuSepEditEntry, Me.mmuEditAddEntry, Me.mmuEditAddCopy, Me.mmuEditDeleteEntry, Me.mmuSepEditLine, Me.mmuEditAddLine, Me.mmuEditRemoveLine, Me.mmuSepEditGap, Me.mmuEditAddGap, Me.mmuEditRemoveGap})
        Me.mmuEditEntry.Name = "mmuEditEntry"
        Me.mmuEditEntry.Size = New System.Drawing.Size(113, 20)
        Me.mmuEditEntry.Text = "&Bearbeiten§00670§"
        '
        'mmuEditCut
        '
        Me.mmuEditCut.Name = "mmuEditCut"
        Me.mmuEditCut.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditCut.Text = "&Ausschneiden§00671§"
        '
        'mmuEditCopy
        '
        Me.mmuEditCopy.Name = "mmuEditCopy"
        Me.mmuEditCopy.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditCopy.Text = "&Kopieren§00672§"
        '
        'mmuEditPaste
        '
        Me.mmuEditPaste.Name = "mmuEditPaste"
        Me.mmuEditPaste.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditPaste.Text = "&Einfügen§00673§"
        '
        'mmuEditPasteNoFormat
        '
        Me.mmuEditPasteNoFormat.Name = "mmuEditPasteNoFormat"
        Me.mmuEditPasteNoFormat.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditPasteNoFormat.Text = "E&infügen ohne Formatierung§00674§"
        '
        'mmuSepEditEntry
        '
        Me.mmuSepEditEntry.Name = "mmuSepEditEntry"
        Me.mmuSepEditEntry.Size = New System.Drawing.Size(249, 6)
        '
        'mmuEditAddEntry
        '
        Me.mmuEditAddEntry.Name = "mmuEditAddEntry"
        Me.mmuEditAddEntry.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditAddEntry.Text = "&Neuen Eintrag anfügen§00675§"
        '
        'mmuEditDeleteEntry
        '
        Me.mmuEditDeleteEntry.Name = "mmuEditDeleteEntry"
        Me.mmuEditDeleteEntry.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditDeleteEntry.Text = "Eintrag lösc&hen§00676§"
        '
        'mmuSepEditLine
        '
        Me.mmuSepEditLine.Name = "mmuSepEditLine"
        Me.mmuSepEditLine.Size = New System.Drawing.Size(249, 6)
        '
        'mmuEditAddLine
        '
        Me.mmuEditAddLine.Name = "mmuEditAddLine"
        Me.mmuEditAddLine.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditAddLine.Text = "&Zeile einfügen§00677§"
        '
        'mmuEditRemoveLine
        '
        Me.mmuEditRemoveLine.Name = "mmuEditRemoveLine"
        Me.mmuEditRemoveLine.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditRemoveLine.Text = "Zeile l&öschen§00678§"
        '
        'mmuSepEditGap
        '
        Me.mmuSepEditGap.Name = "mmuSepEditGap"
        Me.mmuSepEditGap.Size = New System.Drawing.Size(249, 6)
        '
        'mmuEditAddGap
        '
        Me.mmuEditAddGap.Name = "mmuEditAddGap"
        Me.mmuEditAddGap.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditAddGap.Text = "&Lücke festlegen§00679§"
        '
        'mmuEditRemoveGap
        '
        Me.mmuEditRemoveGap.Name = "mmuEditRemoveGap"
        Me.mmuEditRemoveGap.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditRemoveGap.Text = "L&ücke entfernen§00680§"
        '
        'mmuCat
        '
        Me.mmuCat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuTables, Me.mmuSep3, Me.mmuCatEdit})
        Me.mmuCat.Name = "mmuCat"
        Me.mmuCat.Size = New System.Drawing.Size(144, 20)
        Me.mmuCat.Text = "&Zusatzkategorien§00681§"
        '
        'mmuTables
        '
        Me.mmuTables.Name = "mmuTables"
        Me.mmuTables.Size = New System.Drawing.Size(206, 22)
        Me.mmuTables.Text = "&Erstellen / Löschen§00682§"
        '
        'mmuSep3
        '
        Me.mmuSep3.Name = "mmuSep3"
        Me.mmuSep3.Size = New System.Drawing.Size(203, 6)
        '
        'mmuCatEdit
        '
        Me.mmuCatEdit.Name = "mmuCatEdit"
        Me.mmuCatEdit.Size = New System.Drawing.Size(206, 22)
        Me.mmuCatEdit.Text = "&Bearbeiten§00683§"
        '
        'mmuSelStyle
        '
        Me.mmuSelStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuStyleEdit, Me.mmuSepStyleEdit, Me.mmuStyle_0})
        Me.mmuSelStyle.Name = "mmuSelStyle"
        Me.mmuSelStyle.Size = New System.Drawing.Size(105, 20)
        Me.mmuSelStyle.Text = "&Schriftstil§00684§"
        '
        'mmuStyleEdit
        '
        Me.mmuStyleEdit.Name = "mmuStyleEdit"
        Me.mmuStyleEdit.Size = New System.Drawing.Size(176, 22)
        Me.mmuStyleEdit.Text = "Bearbeiten§00685§"
        '
        'mmuSepStyleEdit
        '
        Me.mmuSepStyleEdit.Name = "mmuSepStyleEdit"
        Me.mmuSepStyleEdit.Size = New System.Drawing.Size(173, 6)
        '
        'mmuStyle_0
        '
        Me.mmuStyle_0.Name = "mmuStyle_0"
        Me.mmuStyle_0.Size = New System.Drawing.Size(176, 22)
        Me.mmuStyle_0.Text = "&0 - Standard§00686§"
        '
        'mmuBook
        '
        Me.mmuBook.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuBookSet, Me.mmuBookClear, Me.mmuSepBook, Me.mmuBookPrev, Me.mmuBookNext})
        Me.mmuBook.Name = "mmuBook"
        Me.mmuBook.Size = New System.Drawing.Size(119, 20)
        Me.mmuBook.Text = "&Lesezeichen§00687§"
        '
        'mmuBookSet
        '
        Me.mmuBookSet.Name = "mmuBookSet"
        Me.mmuBookSet.Size = New System.Drawing.Size(227, 22)
        Me.mmuBookSet.Text = "&Setzen§00688§"
        '
        'mmuBookClear
        '
        Me.mmuBookClear.Name = "mmuBookClear"
        Me.mmuBookClear.Size = New System.Drawing.Size(227, 22)
        Me.mmuBookClear.Text = "&Löschen§00689§"
        '
        'mmuSepBook
        '
        Me.mmuSepBook.Name = "mmuSepBook"
        Me.mmuSepBook.Size = New System.Drawing.Size(224, 6)
        '
        'mmuBookPrev
        '
        Me.mmuBookPrev.Name = "mmuBookPrev"
        Me.mmuBookPrev.Size = New System.Drawing.Size(227, 22)
        Me.mmuBookPrev.Text = "Zum &vorigen springen§00690§"
        '
        'mmuBookNext
        '
        Me.mmuBookNext.Name = "mmuBookNext"
        Me.mmuBookNext.Size = New System.Drawing.Size(227, 22)
        Me.mmuBookNext.Text = "Zum &nächsten springen§00691§"
        '
        'mmuInfo
        '
        Me.mmuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpContext, Me.mmuHelpContents, Me.mmuHelpIndex, Me.mmuSepInfoFile, Me.mmuInfoFile, Me.mmuInfoAbbrev, Me.mmuInfoMusic, Me.mmuSepFontMap, Me.mmuFontMap_1})
        Me.mmuInfo.Name = "mmuInfo"
        Me.mmuInfo.Size = New System.Drawing.Size(66, 20)
        Me.mmuInfo.Text = "&?§00692§"
        '
        'mmuHelpContext
        '
        Me.mmuHelpContext.Name = "mmuHelpContext"
        Me.mmuHelpContext.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContext.Text = "Kontextbezogene &Hilfe§00693§"
        '
        'mmuHelpContents
        '
        Me.mmuHelpContents.Name = "mmuHelpContents"
        Me.mmuHelpContents.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContents.Text = "&Inhalt§00694§"
        '
        'mmuHelpIndex
        '
        Me.mmuHelpIndex.Name = "mmuHelpIndex"
        Me.mmuHelpIndex.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpIndex.Text = "Index und &Suchen§00695§"
        '
        'mmuSepInfoFile
        '
        Me.mmuSepInfoFile.Name = "mmuSepInfoFile"
        Me.mmuSepInfoFile.Size = New System.Drawing.Size(247, 6)
        '
        'mmuInfoFile
        '
        Me.mmuInfoFile.Name = "mmuInfoFile"
        Me.mmuInfoFile.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoFile.Text = "Vokabeldatei - I&nfo§00696§"
        '
        'mmuInfoAbbrev
        '
        Me.mmuInfoAbbrev.Name = "mmuInfoAbbrev"
        Me.mmuInfoAbbrev.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoAbbrev.Text = "Vokabeldatei - &Abkürzungen§00697§"
        '
        'mmuInfoMusic
        '
        Me.mmuInfoMusic.Name = "mmuInfoMusic"
        Me.mmuInfoMusic.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoMusic.Text = "&Musikstück§00698§"
        '
        'mmuSepFontMap
        '
        Me.mmuSepFontMap.Name = "mmuSepFontMap"
        Me.mmuSepFontMap.Size = New System.Drawing.Size(247, 6)
        Me.mmuSepFontMap.Visible = False
        '
        'mmuFontMap_1
        '
        Me.mmuFontMap_1.Name = "mmuFontMap_1"
        Me.mmuFontMap_1.Size = New System.Drawing.Size(250, 22)
        Me.mmuFontMap_1.Text = "&1"
        Me.mmuFontMap_1.Visible = False
        '
        'cmdSettings
        '
        Me.cmdSettings.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSettings.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSettings.Location = New System.Drawing.Point(936, 710)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSettings.Size = New System.Drawing.Size(81, 21)
        Me.cmdSettings.TabIndex = 181
        Me.cmdSettings.Text = "&Einstellungen§00699§"
        Me.cmdSettings.UseVisualStyleBackColor = False
        '
        'mmuEditAddCopy
        '
        Me.mmuEditAddCopy.Name = "mmuEditAddCopy"
        Me.mmuEditAddCopy.Size = New System.Drawing.Size(252, 22)
        Me.mmuEditAddCopy.Text = "Aktuellen Eintrag &duplizieren§§"
        '
        'frmDBEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSettings)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.cmdFilter)
        Me.Controls.Add(Me.cmdSort)
        Me.Controls.Add(Me.cmdView)
        Me.Controls.Add(Me.chkApplyFilter)
        Me.Controls.Add(Me.tabEdit)
        Me.Controls.Add(Me.mnsMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MainMenuStrip = Me.mnsMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBEdit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Vokabeln bearbeiten§00700§"
        Me.tabEdit.ResumeLayout(False)
        Me.tpgTable.ResumeLayout(False)
        CType(Me.dgvVoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCat_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCat_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCat_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgEntry.ResumeLayout(False)
        Me.tpgEntry.PerformLayout()
        Me.f3dEdit.ResumeLayout(False)
        CType(Me.picSpecialChar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dVok2.ResumeLayout(False)
        Me.f3dVok2.PerformLayout()
        Me.f3dVok1.ResumeLayout(False)
        Me.f3dVok1.PerformLayout()
        Me.f3dAdd1.ResumeLayout(False)
        Me.f3dAdd1.PerformLayout()
        Me.f3dAdd2.ResumeLayout(False)
        Me.f3dAdd2.PerformLayout()
        Me.f3dMed1.ResumeLayout(False)
        Me.f3dMed1.PerformLayout()
        Me.f3dMed2.ResumeLayout(False)
        Me.f3dMed2.PerformLayout()
        Me.f3dView1.ResumeLayout(False)
        Me.f3dView1.PerformLayout()
        CType(Me.picView_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dView2.ResumeLayout(False)
        Me.f3dView2.PerformLayout()
        CType(Me.picView_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dTab.ResumeLayout(False)
        Me.f3dTab.PerformLayout()
        Me.f3dSearch.ResumeLayout(False)
        Me.f3dSearch.PerformLayout()
        Me.f3dSearchOpt.ResumeLayout(False)
        Me.f3dSearchOpt.PerformLayout()
        Me.mnsMain.ResumeLayout(False)
        Me.mnsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
