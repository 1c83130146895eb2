Partial Class frmCrossword
    Inherits System.Windows.Forms.Form
#Region "Windows Form-Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrossword))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.f3dCrossword = New System.Windows.Forms.Panel()
        Me._cmdDirec_3 = New System.Windows.Forms.Button()
        Me.imlArrow = New System.Windows.Forms.ImageList(Me.components)
        Me._cmdDirec_2 = New System.Windows.Forms.Button()
        Me._cmdDirec_1 = New System.Windows.Forms.Button()
        Me._cmdDirec_0 = New System.Windows.Forms.Button()
        Me.picSpecialChar = New System.Windows.Forms.PictureBox()
        Me._vsbText_3 = New System.Windows.Forms.VScrollBar()
        Me._vsbText_2 = New System.Windows.Forms.VScrollBar()
        Me._vsbText_1 = New System.Windows.Forms.VScrollBar()
        Me._vsbText_0 = New System.Windows.Forms.VScrollBar()
        Me._picText_0 = New System.Windows.Forms.PictureBox()
        Me._picText_2 = New System.Windows.Forms.PictureBox()
        Me._lblWordsLeft_0 = New System.Windows.Forms.Label()
        Me._lblWordsLeft_1 = New System.Windows.Forms.Label()
        Me._lblWordsLeft_2 = New System.Windows.Forms.Label()
        Me._lblWordsLeft_3 = New System.Windows.Forms.Label()
        Me._lblShpTextBorder_0 = New System.Windows.Forms.Label()
        Me._picText_3 = New System.Windows.Forms.PictureBox()
        Me._picText_1 = New System.Windows.Forms.PictureBox()
        Me._lblShpTextBorder_1 = New System.Windows.Forms.Label()
        Me._lblShpTextBorder_2 = New System.Windows.Forms.Label()
        Me._lblShpTextBorder_3 = New System.Windows.Forms.Label()
        Me.f3dSearchPuzzle = New System.Windows.Forms.Panel()
        Me.cmdBackToSearch = New System.Windows.Forms.Button()
        Me.cmdAutoFind = New System.Windows.Forms.Button()
        Me.lstToFind = New System.Windows.Forms.ListBox()
        Me.lstFound = New System.Windows.Forms.ListBox()
        Me.lblToFind = New System.Windows.Forms.Label()
        Me.lblFound = New System.Windows.Forms.Label()
        Me.picCrossword = New System.Windows.Forms.PictureBox()
        Me.lblShpRect = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblWordsLeft = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mnuFontMap = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.mnuFontSize = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.mnuTextPos = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.mnuTextSize = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.picText = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.vsbText = New Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray(Me.components)
        Me.mnsMain = New System.Windows.Forms.MenuStrip()
        Me.mmuUnit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuFont = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuFontSize_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuFontSize_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuFontSize_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuFontSize_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuFontSize_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuFontSize_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuText = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextPos_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextPos_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextPos_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextPos_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me._mmuTextSize_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextSize_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextSize_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextSize_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mmuTextSize_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuMistakes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuShowMistakes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSepInfoFile = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuInfoFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInfoAbbrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInfoMusic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSepFontMap = New System.Windows.Forms.ToolStripSeparator()
        Me._mmuFontMap_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.f3dCrossword.SuspendLayout()
        CType(Me.picSpecialChar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dSearchPuzzle.SuspendLayout()
        CType(Me.picCrossword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblShpRect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWordsLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFontMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuTextPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuTextSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'f3dCrossword
        '
        Me.f3dCrossword.BackColor = System.Drawing.SystemColors.Control
        Me.f3dCrossword.Controls.Add(Me._cmdDirec_3)
        Me.f3dCrossword.Controls.Add(Me._cmdDirec_2)
        Me.f3dCrossword.Controls.Add(Me._cmdDirec_1)
        Me.f3dCrossword.Controls.Add(Me._cmdDirec_0)
        Me.f3dCrossword.Controls.Add(Me.picSpecialChar)
        Me.f3dCrossword.Controls.Add(Me._vsbText_3)
        Me.f3dCrossword.Controls.Add(Me._vsbText_2)
        Me.f3dCrossword.Controls.Add(Me._vsbText_1)
        Me.f3dCrossword.Controls.Add(Me._vsbText_0)
        Me.f3dCrossword.Controls.Add(Me._picText_0)
        Me.f3dCrossword.Controls.Add(Me._picText_2)
        Me.f3dCrossword.Controls.Add(Me._lblWordsLeft_0)
        Me.f3dCrossword.Controls.Add(Me._lblWordsLeft_1)
        Me.f3dCrossword.Controls.Add(Me._lblWordsLeft_2)
        Me.f3dCrossword.Controls.Add(Me._lblWordsLeft_3)
        Me.f3dCrossword.Controls.Add(Me._lblShpTextBorder_0)
        Me.f3dCrossword.Controls.Add(Me._picText_3)
        Me.f3dCrossword.Controls.Add(Me._picText_1)
        Me.f3dCrossword.Controls.Add(Me._lblShpTextBorder_1)
        Me.f3dCrossword.Controls.Add(Me._lblShpTextBorder_2)
        Me.f3dCrossword.Controls.Add(Me._lblShpTextBorder_3)
        Me.f3dCrossword.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dCrossword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dCrossword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dCrossword.Location = New System.Drawing.Point(0, 24)
        Me.f3dCrossword.Name = "f3dCrossword"
        Me.f3dCrossword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dCrossword.Size = New System.Drawing.Size(169, 465)
        Me.f3dCrossword.TabIndex = 102
        Me.f3dCrossword.Visible = False
        '
        '_cmdDirec_3
        '
        Me._cmdDirec_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_3.FlatAppearance.BorderSize = 0
        Me._cmdDirec_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me._cmdDirec_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdDirec_3.ImageKey = mstrIMAGE_KEY_ARROW_LEFT_DOWN
        Me._cmdDirec_3.ImageList = Me.imlArrow
        Me._cmdDirec_3.Location = New System.Drawing.Point(10, 269)
        Me._cmdDirec_3.Name = "_cmdDirec_3"
        Me._cmdDirec_3.Size = New System.Drawing.Size(27, 27)
        Me._cmdDirec_3.TabIndex = 128
        Me._cmdDirec_3.UseVisualStyleBackColor = False
        '
        'imlArrow
        '
        Me.imlArrow.ImageStream = CType(resources.GetObject("imlArrow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlArrow.TransparentColor = System.Drawing.Color.White
        Me.imlArrow.Images.SetKeyName(0, mstrIMAGE_KEY_ARROW_UP)
        Me.imlArrow.Images.SetKeyName(1, mstrIMAGE_KEY_ARROW_RIGHT_UP)
        Me.imlArrow.Images.SetKeyName(2, mstrIMAGE_KEY_ARROW_RIGHT)
        Me.imlArrow.Images.SetKeyName(3, mstrIMAGE_KEY_ARROW_RIGHT_DOWN)
        Me.imlArrow.Images.SetKeyName(4, mstrIMAGE_KEY_ARROW_DOWN)
        Me.imlArrow.Images.SetKeyName(5, mstrIMAGE_KEY_ARROW_LEFT_DOWN)
        Me.imlArrow.Images.SetKeyName(6, mstrIMAGE_KEY_ARROW_LEFT)
        Me.imlArrow.Images.SetKeyName(7, mstrIMAGE_KEY_ARROW_LEFT_UP)
        '
        '_cmdDirec_2
        '
        Me._cmdDirec_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_2.FlatAppearance.BorderSize = 0
        Me._cmdDirec_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me._cmdDirec_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdDirec_2.ImageKey = mstrIMAGE_KEY_ARROW_RIGHT_DOWN
        Me._cmdDirec_2.ImageList = Me.imlArrow
        Me._cmdDirec_2.Location = New System.Drawing.Point(10, 181)
        Me._cmdDirec_2.Name = "_cmdDirec_2"
        Me._cmdDirec_2.Size = New System.Drawing.Size(27, 27)
        Me._cmdDirec_2.TabIndex = 127
        Me._cmdDirec_2.UseVisualStyleBackColor = False
        '
        '_cmdDirec_1
        '
        Me._cmdDirec_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_1.FlatAppearance.BorderSize = 0
        Me._cmdDirec_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me._cmdDirec_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdDirec_1.ImageKey = mstrIMAGE_KEY_ARROW_DOWN
        Me._cmdDirec_1.ImageList = Me.imlArrow
        Me._cmdDirec_1.Location = New System.Drawing.Point(10, 93)
        Me._cmdDirec_1.Name = "_cmdDirec_1"
        Me._cmdDirec_1.Size = New System.Drawing.Size(27, 27)
        Me._cmdDirec_1.TabIndex = 126
        Me._cmdDirec_1.UseVisualStyleBackColor = False
        '
        '_cmdDirec_0
        '
        Me._cmdDirec_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_0.FlatAppearance.BorderSize = 0
        Me._cmdDirec_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Highlight
        Me._cmdDirec_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me._cmdDirec_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdDirec_0.ImageKey = mstrIMAGE_KEY_ARROW_RIGHT
        Me._cmdDirec_0.ImageList = Me.imlArrow
        Me._cmdDirec_0.Location = New System.Drawing.Point(10, 5)
        Me._cmdDirec_0.Name = "_cmdDirec_0"
        Me._cmdDirec_0.Size = New System.Drawing.Size(27, 27)
        Me._cmdDirec_0.TabIndex = 125
        Me._cmdDirec_0.UseVisualStyleBackColor = False
        '
        'picSpecialChar
        '
        Me.picSpecialChar.BackColor = System.Drawing.SystemColors.Window
        Me.picSpecialChar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSpecialChar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSpecialChar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSpecialChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSpecialChar.Location = New System.Drawing.Point(8, 360)
        Me.picSpecialChar.Name = "picSpecialChar"
        Me.picSpecialChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSpecialChar.Size = New System.Drawing.Size(153, 21)
        Me.picSpecialChar.TabIndex = 120
        Me.picSpecialChar.TabStop = False
        Me.picSpecialChar.Visible = False
        '
        '_vsbText_3
        '
        Me._vsbText_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_3, CType(3, Short))
        Me._vsbText_3.LargeChange = 1
        Me._vsbText_3.Location = New System.Drawing.Point(149, 296)
        Me._vsbText_3.Maximum = 32767
        Me._vsbText_3.Name = "_vsbText_3"
        Me._vsbText_3.Size = New System.Drawing.Size(12, 57)
        Me._vsbText_3.TabIndex = 11
        Me._vsbText_3.Visible = False
        '
        '_vsbText_2
        '
        Me._vsbText_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_2, CType(2, Short))
        Me._vsbText_2.LargeChange = 1
        Me._vsbText_2.Location = New System.Drawing.Point(149, 208)
        Me._vsbText_2.Maximum = 32767
        Me._vsbText_2.Name = "_vsbText_2"
        Me._vsbText_2.Size = New System.Drawing.Size(12, 57)
        Me._vsbText_2.TabIndex = 8
        Me._vsbText_2.Visible = False
        '
        '_vsbText_1
        '
        Me._vsbText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_1, CType(1, Short))
        Me._vsbText_1.LargeChange = 1
        Me._vsbText_1.Location = New System.Drawing.Point(149, 120)
        Me._vsbText_1.Maximum = 32767
        Me._vsbText_1.Name = "_vsbText_1"
        Me._vsbText_1.Size = New System.Drawing.Size(12, 57)
        Me._vsbText_1.TabIndex = 5
        Me._vsbText_1.Visible = False
        '
        '_vsbText_0
        '
        Me._vsbText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_0, CType(0, Short))
        Me._vsbText_0.LargeChange = 1
        Me._vsbText_0.Location = New System.Drawing.Point(149, 32)
        Me._vsbText_0.Maximum = 32767
        Me._vsbText_0.Name = "_vsbText_0"
        Me._vsbText_0.Size = New System.Drawing.Size(12, 57)
        Me._vsbText_0.TabIndex = 2
        Me._vsbText_0.Visible = False
        '
        '_picText_0
        '
        Me._picText_0.BackColor = System.Drawing.SystemColors.Window
        Me._picText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_0, CType(0, Short))
        Me._picText_0.Location = New System.Drawing.Point(9, 33)
        Me._picText_0.Name = "_picText_0"
        Me._picText_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_0.Size = New System.Drawing.Size(151, 55)
        Me._picText_0.TabIndex = 1
        Me._picText_0.TabStop = False
        '
        '_picText_2
        '
        Me._picText_2.BackColor = System.Drawing.SystemColors.Window
        Me._picText_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_2, CType(2, Short))
        Me._picText_2.Location = New System.Drawing.Point(9, 209)
        Me._picText_2.Name = "_picText_2"
        Me._picText_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_2.Size = New System.Drawing.Size(151, 55)
        Me._picText_2.TabIndex = 7
        Me._picText_2.TabStop = False
        '
        '_lblWordsLeft_0
        '
        Me._lblWordsLeft_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblWordsLeft_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWordsLeft_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblWordsLeft_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWordsLeft.SetIndex(Me._lblWordsLeft_0, CType(0, Short))
        Me._lblWordsLeft_0.Location = New System.Drawing.Point(40, 12)
        Me._lblWordsLeft_0.Name = "_lblWordsLeft_0"
        Me._lblWordsLeft_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWordsLeft_0.Size = New System.Drawing.Size(121, 17)
        Me._lblWordsLeft_0.TabIndex = 0
        Me._lblWordsLeft_0.Text = "25 Wörter§00409§"
        Me._lblWordsLeft_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblWordsLeft_1
        '
        Me._lblWordsLeft_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblWordsLeft_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWordsLeft_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblWordsLeft_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWordsLeft.SetIndex(Me._lblWordsLeft_1, CType(1, Short))
        Me._lblWordsLeft_1.Location = New System.Drawing.Point(40, 100)
        Me._lblWordsLeft_1.Name = "_lblWordsLeft_1"
        Me._lblWordsLeft_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWordsLeft_1.Size = New System.Drawing.Size(121, 17)
        Me._lblWordsLeft_1.TabIndex = 3
        Me._lblWordsLeft_1.Text = "25 Wörter§00410§"
        Me._lblWordsLeft_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblWordsLeft_2
        '
        Me._lblWordsLeft_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblWordsLeft_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWordsLeft_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblWordsLeft_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWordsLeft.SetIndex(Me._lblWordsLeft_2, CType(2, Short))
        Me._lblWordsLeft_2.Location = New System.Drawing.Point(40, 188)
        Me._lblWordsLeft_2.Name = "_lblWordsLeft_2"
        Me._lblWordsLeft_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWordsLeft_2.Size = New System.Drawing.Size(121, 17)
        Me._lblWordsLeft_2.TabIndex = 6
        Me._lblWordsLeft_2.Text = "25 Wörter§00411§"
        Me._lblWordsLeft_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblWordsLeft_3
        '
        Me._lblWordsLeft_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblWordsLeft_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWordsLeft_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblWordsLeft_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWordsLeft.SetIndex(Me._lblWordsLeft_3, CType(3, Short))
        Me._lblWordsLeft_3.Location = New System.Drawing.Point(40, 276)
        Me._lblWordsLeft_3.Name = "_lblWordsLeft_3"
        Me._lblWordsLeft_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWordsLeft_3.Size = New System.Drawing.Size(121, 17)
        Me._lblWordsLeft_3.TabIndex = 9
        Me._lblWordsLeft_3.Text = "25 Wörter§00412§"
        Me._lblWordsLeft_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblShpTextBorder_0
        '
        Me._lblShpTextBorder_0.BackColor = System.Drawing.SystemColors.ControlText
        Me._lblShpTextBorder_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblShpTextBorder_0.Location = New System.Drawing.Point(8, 32)
        Me._lblShpTextBorder_0.Name = "_lblShpTextBorder_0"
        Me._lblShpTextBorder_0.Size = New System.Drawing.Size(153, 57)
        Me._lblShpTextBorder_0.TabIndex = 129
        '
        '_picText_3
        '
        Me._picText_3.BackColor = System.Drawing.SystemColors.Window
        Me._picText_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_3, CType(3, Short))
        Me._picText_3.Location = New System.Drawing.Point(9, 297)
        Me._picText_3.Name = "_picText_3"
        Me._picText_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_3.Size = New System.Drawing.Size(151, 55)
        Me._picText_3.TabIndex = 10
        Me._picText_3.TabStop = False
        '
        '_picText_1
        '
        Me._picText_1.BackColor = System.Drawing.SystemColors.Window
        Me._picText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_1, CType(1, Short))
        Me._picText_1.Location = New System.Drawing.Point(9, 121)
        Me._picText_1.Name = "_picText_1"
        Me._picText_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_1.Size = New System.Drawing.Size(151, 55)
        Me._picText_1.TabIndex = 4
        Me._picText_1.TabStop = False
        '
        '_lblShpTextBorder_1
        '
        Me._lblShpTextBorder_1.BackColor = System.Drawing.SystemColors.ControlText
        Me._lblShpTextBorder_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblShpTextBorder_1.Location = New System.Drawing.Point(8, 120)
        Me._lblShpTextBorder_1.Name = "_lblShpTextBorder_1"
        Me._lblShpTextBorder_1.Size = New System.Drawing.Size(153, 57)
        Me._lblShpTextBorder_1.TabIndex = 130
        '
        '_lblShpTextBorder_2
        '
        Me._lblShpTextBorder_2.BackColor = System.Drawing.SystemColors.ControlText
        Me._lblShpTextBorder_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblShpTextBorder_2.Location = New System.Drawing.Point(8, 208)
        Me._lblShpTextBorder_2.Name = "_lblShpTextBorder_2"
        Me._lblShpTextBorder_2.Size = New System.Drawing.Size(153, 57)
        Me._lblShpTextBorder_2.TabIndex = 131
        '
        '_lblShpTextBorder_3
        '
        Me._lblShpTextBorder_3.BackColor = System.Drawing.SystemColors.ControlText
        Me._lblShpTextBorder_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblShpTextBorder_3.Location = New System.Drawing.Point(8, 296)
        Me._lblShpTextBorder_3.Name = "_lblShpTextBorder_3"
        Me._lblShpTextBorder_3.Size = New System.Drawing.Size(153, 57)
        Me._lblShpTextBorder_3.TabIndex = 132
        '
        'f3dSearchPuzzle
        '
        Me.f3dSearchPuzzle.BackColor = System.Drawing.SystemColors.Control
        Me.f3dSearchPuzzle.Controls.Add(Me.cmdBackToSearch)
        Me.f3dSearchPuzzle.Controls.Add(Me.cmdAutoFind)
        Me.f3dSearchPuzzle.Controls.Add(Me.lstToFind)
        Me.f3dSearchPuzzle.Controls.Add(Me.lstFound)
        Me.f3dSearchPuzzle.Controls.Add(Me.lblToFind)
        Me.f3dSearchPuzzle.Controls.Add(Me.lblFound)
        Me.f3dSearchPuzzle.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dSearchPuzzle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dSearchPuzzle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dSearchPuzzle.Location = New System.Drawing.Point(0, 24)
        Me.f3dSearchPuzzle.Name = "f3dSearchPuzzle"
        Me.f3dSearchPuzzle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dSearchPuzzle.Size = New System.Drawing.Size(169, 465)
        Me.f3dSearchPuzzle.TabIndex = 97
        Me.f3dSearchPuzzle.Visible = False
        '
        'cmdBackToSearch
        '
        Me.cmdBackToSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackToSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackToSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackToSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackToSearch.Location = New System.Drawing.Point(8, 200)
        Me.cmdBackToSearch.Name = "cmdBackToSearch"
        Me.cmdBackToSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackToSearch.Size = New System.Drawing.Size(153, 33)
        Me.cmdBackToSearch.TabIndex = 108
        Me.cmdBackToSearch.Text = "&Zurücknehmen§00413§"
        Me.cmdBackToSearch.UseVisualStyleBackColor = False
        Me.cmdBackToSearch.Visible = False
        '
        'cmdAutoFind
        '
        Me.cmdAutoFind.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAutoFind.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAutoFind.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAutoFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAutoFind.Location = New System.Drawing.Point(8, 200)
        Me.cmdAutoFind.Name = "cmdAutoFind"
        Me.cmdAutoFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAutoFind.Size = New System.Drawing.Size(153, 33)
        Me.cmdAutoFind.TabIndex = 107
        Me.cmdAutoFind.Text = "&Vorsagen§00414§"
        Me.cmdAutoFind.UseVisualStyleBackColor = False
        Me.cmdAutoFind.Visible = False
        '
        'lstToFind
        '
        Me.lstToFind.BackColor = System.Drawing.SystemColors.Control
        Me.lstToFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstToFind.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstToFind.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstToFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstToFind.FormattingEnabled = True
        Me.lstToFind.ItemHeight = 16
        Me.lstToFind.Location = New System.Drawing.Point(8, 26)
        Me.lstToFind.Name = "lstToFind"
        Me.lstToFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstToFind.Size = New System.Drawing.Size(153, 162)
        Me.lstToFind.Sorted = True
        Me.lstToFind.TabIndex = 99
        '
        'lstFound
        '
        Me.lstFound.BackColor = System.Drawing.SystemColors.Control
        Me.lstFound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFound.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstFound.FormattingEnabled = True
        Me.lstFound.ItemHeight = 16
        Me.lstFound.Location = New System.Drawing.Point(8, 266)
        Me.lstFound.Name = "lstFound"
        Me.lstFound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFound.Size = New System.Drawing.Size(153, 146)
        Me.lstFound.Sorted = True
        Me.lstFound.TabIndex = 98
        '
        'lblToFind
        '
        Me.lblToFind.BackColor = System.Drawing.SystemColors.Control
        Me.lblToFind.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToFind.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToFind.Location = New System.Drawing.Point(8, 8)
        Me.lblToFind.Name = "lblToFind"
        Me.lblToFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToFind.Size = New System.Drawing.Size(153, 17)
        Me.lblToFind.TabIndex = 101
        Me.lblToFind.Text = "Gesucht:§00415§"
        '
        'lblFound
        '
        Me.lblFound.BackColor = System.Drawing.SystemColors.Control
        Me.lblFound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFound.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFound.Location = New System.Drawing.Point(8, 248)
        Me.lblFound.Name = "lblFound"
        Me.lblFound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFound.Size = New System.Drawing.Size(153, 17)
        Me.lblFound.TabIndex = 100
        Me.lblFound.Text = "Gefunden:§00416§"
        '
        'picCrossword
        '
        Me.picCrossword.BackColor = System.Drawing.SystemColors.Control
        Me.picCrossword.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCrossword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCrossword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCrossword.Location = New System.Drawing.Point(176, 24)
        Me.picCrossword.Name = "picCrossword"
        Me.picCrossword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCrossword.Size = New System.Drawing.Size(544, 464)
        Me.picCrossword.TabIndex = 69
        Me.picCrossword.TabStop = False
        '
        'mnsMain
        '
        Me.mnsMain.BackColor = System.Drawing.SystemColors.Control
        Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuUnit, Me.mmuSettings, Me.mmuFont, Me.mmuText, Me.mmuMistakes, Me.mmuInfo})
        Me.mnsMain.Location = New System.Drawing.Point(0, 0)
        Me.mnsMain.Name = "mnsMain"
        Me.mnsMain.Size = New System.Drawing.Size(727, 24)
        Me.mnsMain.TabIndex = 103
        Me.mnsMain.Text = "MenuStrip1"
        '
        'mmuUnit
        '
        Me.mmuUnit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuCancel})
        Me.mmuUnit.Name = "mmuUnit"
        Me.mmuUnit.Size = New System.Drawing.Size(95, 20)
        Me.mmuUnit.Text = "Le&ktion§00417§"
        '
        'mmuCancel
        '
        Me.mmuCancel.Name = "mmuCancel"
        Me.mmuCancel.Size = New System.Drawing.Size(168, 22)
        Me.mmuCancel.Text = "&Abbrechen§00418§"
        '
        'mmuSettings
        '
        Me.mmuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuOptions})
        Me.mmuSettings.Name = "mmuSettings"
        Me.mmuSettings.Size = New System.Drawing.Size(124, 20)
        Me.mmuSettings.Text = "&Einstellungen§00419§"
        '
        'mmuOptions
        '
        Me.mmuOptions.Name = "mmuOptions"
        Me.mmuOptions.Size = New System.Drawing.Size(160, 22)
        Me.mmuOptions.Text = "&Optionen§00420§"
        '
        'mmuFont
        '
        Me.mmuFont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mmuFontSize_0, Me._mmuFontSize_1, Me._mmuFontSize_2, Me._mmuFontSize_3, Me._mmuFontSize_4, Me._mmuFontSize_5})
        Me.mmuFont.Name = "mmuFont"
        Me.mmuFont.Size = New System.Drawing.Size(120, 20)
        Me.mmuFont.Text = "&Schriftgröße§00421§"
        Me.mmuFont.Visible = False
        '
        '_mmuFontSize_0
        '
        Me._mmuFontSize_0.Name = "_mmuFontSize_0"
        Me._mmuFontSize_0.Size = New System.Drawing.Size(164, 22)
        Me._mmuFontSize_0.Text = "&8 Punkte§00422§"
        '
        '_mmuFontSize_1
        '
        Me._mmuFontSize_1.Checked = True
        Me._mmuFontSize_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._mmuFontSize_1.Name = "_mmuFontSize_1"
        Me._mmuFontSize_1.Size = New System.Drawing.Size(164, 22)
        Me._mmuFontSize_1.Text = "&10 Punkte§06377§"
        '
        '_mmuFontSize_2
        '
        Me._mmuFontSize_2.Name = "_mmuFontSize_2"
        Me._mmuFontSize_2.Size = New System.Drawing.Size(164, 22)
        Me._mmuFontSize_2.Text = "1&2 Punkte§00424§"
        '
        '_mmuFontSize_3
        '
        Me._mmuFontSize_3.Name = "_mmuFontSize_3"
        Me._mmuFontSize_3.Size = New System.Drawing.Size(164, 22)
        Me._mmuFontSize_3.Text = "1&4 Punkte§00425§"
        '
        '_mmuFontSize_4
        '
        Me._mmuFontSize_4.Name = "_mmuFontSize_4"
        Me._mmuFontSize_4.Size = New System.Drawing.Size(164, 22)
        Me._mmuFontSize_4.Text = "1&6 Punkte§06378§"
        '
        '_mmuFontSize_5
        '
        Me._mmuFontSize_5.Name = "_mmuFontSize_5"
        Me._mmuFontSize_5.Size = New System.Drawing.Size(164, 22)
        Me._mmuFontSize_5.Text = "&20 Punkte§06379§"
        '
        'mmuText
        '
        Me.mmuText.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mmuTextPos_0, Me._mmuTextPos_1, Me._mmuTextPos_2, Me._mmuTextPos_3, Me.mmuSep1, Me._mmuTextSize_0, Me._mmuTextSize_1, Me._mmuTextSize_2, Me._mmuTextSize_3, Me._mmuTextSize_4})
        Me.mmuText.Name = "mmuText"
        Me.mmuText.Size = New System.Drawing.Size(111, 20)
        Me.mmuText.Text = "&Textfelder§00426§"
        '
        '_mmuTextPos_0
        '
        Me._mmuTextPos_0.Name = "_mmuTextPos_0"
        Me._mmuTextPos_0.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextPos_0.Text = "Am &linken Rand§00427§"
        '
        '_mmuTextPos_1
        '
        Me._mmuTextPos_1.Name = "_mmuTextPos_1"
        Me._mmuTextPos_1.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextPos_1.Text = "Am &rechten Rand§00428§"
        '
        '_mmuTextPos_2
        '
        Me._mmuTextPos_2.Name = "_mmuTextPos_2"
        Me._mmuTextPos_2.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextPos_2.Text = "Am &oberen Rand§00429§"
        '
        '_mmuTextPos_3
        '
        Me._mmuTextPos_3.Checked = True
        Me._mmuTextPos_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._mmuTextPos_3.Name = "_mmuTextPos_3"
        Me._mmuTextPos_3.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextPos_3.Text = "Am &unteren Rand§00430§"
        '
        'mmuSep1
        '
        Me.mmuSep1.Name = "mmuSep1"
        Me.mmuSep1.Size = New System.Drawing.Size(210, 6)
        '
        '_mmuTextSize_0
        '
        Me._mmuTextSize_0.Name = "_mmuTextSize_0"
        Me._mmuTextSize_0.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_0.Text = "&10% des Bildschirms§00431§"
        '
        '_mmuTextSize_1
        '
        Me._mmuTextSize_1.Checked = True
        Me._mmuTextSize_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._mmuTextSize_1.Name = "_mmuTextSize_1"
        Me._mmuTextSize_1.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_1.Text = "1&5% des Bildschirms§00432§"
        '
        '_mmuTextSize_2
        '
        Me._mmuTextSize_2.Name = "_mmuTextSize_2"
        Me._mmuTextSize_2.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_2.Text = "&20% des Bildschirms§00433§"
        '
        '_mmuTextSize_3
        '
        Me._mmuTextSize_3.Name = "_mmuTextSize_3"
        Me._mmuTextSize_3.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_3.Text = "25% des &Bildschirms§00434§"
        '
        '_mmuTextSize_4
        '
        Me._mmuTextSize_4.Name = "_mmuTextSize_4"
        Me._mmuTextSize_4.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_4.Text = "&40% des Bildschirms§00435§"
        '
        'mmuMistakes
        '
        Me.mmuMistakes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuShowMistakes})
        Me.mmuMistakes.Name = "mmuMistakes"
        Me.mmuMistakes.Size = New System.Drawing.Size(91, 20)
        Me.mmuMistakes.Text = "&Fehler§00436§"
        '
        'mmuShowMistakes
        '
        Me.mmuShowMistakes.Name = "mmuShowMistakes"
        Me.mmuShowMistakes.Size = New System.Drawing.Size(160, 22)
        Me.mmuShowMistakes.Text = "&Anzeigen§00437§"
        '
        'mmuInfo
        '
        Me.mmuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpContext, Me.mmuHelpContents, Me.mmuHelpIndex, Me.mmuSepInfoFile, Me.mmuInfoFile, Me.mmuInfoAbbrev, Me.mmuInfoMusic, Me.mmuSepFontMap, Me._mmuFontMap_1})
        Me.mmuInfo.Name = "mmuInfo"
        Me.mmuInfo.Size = New System.Drawing.Size(66, 20)
        Me.mmuInfo.Text = "&?§00438§"
        '
        'mmuHelpContext
        '
        Me.mmuHelpContext.Name = "mmuHelpContext"
        Me.mmuHelpContext.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContext.Text = "Kontextbezogene &Hilfe§00439§"
        '
        'mmuHelpContents
        '
        Me.mmuHelpContents.Name = "mmuHelpContents"
        Me.mmuHelpContents.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContents.Text = "&Inhalt§00440§"
        '
        'mmuHelpIndex
        '
        Me.mmuHelpIndex.Name = "mmuHelpIndex"
        Me.mmuHelpIndex.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpIndex.Text = "Index und &Suchen§00441§"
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
        Me.mmuInfoFile.Text = "Vokabeldatei - I&nfo§00442§"
        '
        'mmuInfoAbbrev
        '
        Me.mmuInfoAbbrev.Name = "mmuInfoAbbrev"
        Me.mmuInfoAbbrev.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoAbbrev.Text = "Vokabeldatei - &Abkürzungen§00443§"
        '
        'mmuInfoMusic
        '
        Me.mmuInfoMusic.Name = "mmuInfoMusic"
        Me.mmuInfoMusic.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoMusic.Text = "&Musikstück§00444§"
        '
        'mmuSepFontMap
        '
        Me.mmuSepFontMap.Name = "mmuSepFontMap"
        Me.mmuSepFontMap.Size = New System.Drawing.Size(247, 6)
        Me.mmuSepFontMap.Visible = False
        '
        '_mmuFontMap_1
        '
        Me._mmuFontMap_1.Name = "_mmuFontMap_1"
        Me._mmuFontMap_1.Size = New System.Drawing.Size(250, 22)
        Me._mmuFontMap_1.Text = "&1"
        Me._mmuFontMap_1.Visible = False
        '
        'frmCrossword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(727, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.f3dCrossword)
        Me.Controls.Add(Me.f3dSearchPuzzle)
        Me.Controls.Add(Me.picCrossword)
        Me.Controls.Add(Me.mnsMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-4, 15)
        Me.MainMenuStrip = Me.mnsMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCrossword"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = " "
        Me.f3dCrossword.ResumeLayout(False)
        CType(Me.picSpecialChar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dSearchPuzzle.ResumeLayout(False)
        CType(Me.picCrossword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblShpRect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWordsLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFontMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuTextPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuTextSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnsMain.ResumeLayout(False)
        Me.mnsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
