Partial Friend Class frmConnect
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConnect))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._cmdQA_1 = New System.Windows.Forms.Button
		Me.imlView = New System.Windows.Forms.ImageList(components)
		Me._cmdQA_2 = New System.Windows.Forms.Button
		Me._cmdQA_0 = New System.Windows.Forms.Button
		Me.cmdReplay = New System.Windows.Forms.Button
		Me.imlRecReplay = New System.Windows.Forms.ImageList(components)
		Me.cmdRecord = New System.Windows.Forms.Button
		Me._cmdAddSent_3 = New System.Windows.Forms.Button
		Me.imlInfoSent = New System.Windows.Forms.ImageList(components)
		Me._cmdAddSent_1 = New System.Windows.Forms.Button
		Me._cmdAddInfo_3 = New System.Windows.Forms.Button
		Me._cmdAddInfo_1 = New System.Windows.Forms.Button
		Me._cmdAddSent_0 = New System.Windows.Forms.Button
		Me._cmdAddSent_2 = New System.Windows.Forms.Button
		Me._cmdAddInfo_0 = New System.Windows.Forms.Button
		Me._cmdAddInfo_2 = New System.Windows.Forms.Button
		Me.f3dInfo = New System.Windows.Forms.Panel
		Me._lblImgInfoCapt_5 = New System.Windows.Forms.Label
		Me.imlInfoCapt = New System.Windows.Forms.ImageList(components)
		Me._lblImgInfoCapt_4 = New System.Windows.Forms.Label
		Me._lblImgInfoCapt_3 = New System.Windows.Forms.Label
		Me._lblImgInfoCapt_2 = New System.Windows.Forms.Label
		Me._lblImgInfoCapt_1 = New System.Windows.Forms.Label
		Me._lblImgInfoCapt_0 = New System.Windows.Forms.Label
		Me.chkShowCorrLink = New System.Windows.Forms.CheckBox
		Me.cmdExamEval = New System.Windows.Forms.Button
		Me.cmdMixWords = New System.Windows.Forms.Button
		Me._lblLinInfoHor_5 = New System.Windows.Forms.Label
		Me._lblLinInfoHor_4 = New System.Windows.Forms.Label
		Me._lblLinInfoHor_3 = New System.Windows.Forms.Label
		Me._lblLinInfoHor_2 = New System.Windows.Forms.Label
		Me._lblLinInfoHor_1 = New System.Windows.Forms.Label
		Me._lblLinInfoHor_0 = New System.Windows.Forms.Label
		Me._lblLinInfoVert_5 = New System.Windows.Forms.Label
		Me._lblLinInfoVert_4 = New System.Windows.Forms.Label
		Me._lblLinInfoVert_3 = New System.Windows.Forms.Label
		Me._lblLinInfoVert_2 = New System.Windows.Forms.Label
		Me._lblLinInfoVert_1 = New System.Windows.Forms.Label
		Me._lblLinInfoVert_0 = New System.Windows.Forms.Label
		Me._lblInfoCapt_1 = New System.Windows.Forms.Label
		Me._lblInfoCapt_0 = New System.Windows.Forms.Label
		Me._lblInfoCapt_2 = New System.Windows.Forms.Label
		Me._lblInfoCapt_3 = New System.Windows.Forms.Label
		Me._lblInfoCapt_4 = New System.Windows.Forms.Label
		Me._lblInfoCapt_5 = New System.Windows.Forms.Label
		Me._lblInfo_2 = New System.Windows.Forms.Label
		Me._lblInfo_3 = New System.Windows.Forms.Label
		Me._lblInfo_4 = New System.Windows.Forms.Label
		Me._lblInfo_1 = New System.Windows.Forms.Label
		Me._lblInfo_0 = New System.Windows.Forms.Label
		Me._lblInfo_5 = New System.Windows.Forms.Label
		Me.lblShpInfo = New System.Windows.Forms.Label
		Me.f3dControls = New System.Windows.Forms.Panel
		Me.cmdSolve2 = New System.Windows.Forms.Button
		Me.cmdSolve = New System.Windows.Forms.Button
		Me.cmdRight2 = New System.Windows.Forms.Button
		Me.cmdHint = New System.Windows.Forms.Button
		Me.cmdRight = New System.Windows.Forms.Button
		Me.cmdWrong = New System.Windows.Forms.Button
		Me.cmdWrong2 = New System.Windows.Forms.Button
		Me.cmdLearned = New System.Windows.Forms.Button
		Me.cmdLearned2 = New System.Windows.Forms.Button
		Me._vsbText_1 = New System.Windows.Forms.VScrollBar
		Me.picBox = New System.Windows.Forms.PictureBox
		Me.tmrExam = New System.Windows.Forms.Timer(components)
		Me.tmrMedia = New System.Windows.Forms.Timer(components)
		Me.picAvi = New System.Windows.Forms.PictureBox
		Me._picText_1 = New System.Windows.Forms.PictureBox
		Me.picConnect = New System.Windows.Forms.PictureBox
		Me.imgBitmap = New System.Windows.Forms.PictureBox
		Me._lblKeyCode_1 = New System.Windows.Forms.Label
		Me._lblShpMC_1 = New System.Windows.Forms.Label
		Me._lblShpMC_0 = New System.Windows.Forms.Label
		Me.cmdAddInfo = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.cmdAddSent = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.cmdQA = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.lblInfo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblInfoCapt = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblKeyCode = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblLinInfoHor = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblLinInfoVert = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblShpMC = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.picText = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me.vsbText = New Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray(components)
		Me.rtfDisplay = New System.Windows.Forms.RichTextBox
		Me.mnsMain = New System.Windows.Forms.MenuStrip
		Me.mmuUnit = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuCancel = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuSettings = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuOptions = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuInfo = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuHelpContext = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuHelpContents = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuHelpIndex = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuSepInfoFile = New System.Windows.Forms.ToolStripSeparator
		Me.mmuInfoFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuInfoAbbrev = New System.Windows.Forms.ToolStripMenuItem
		Me.mmuInfoMusic = New System.Windows.Forms.ToolStripMenuItem
		Me.f3dInfo.SuspendLayout()
		Me.f3dControls.SuspendLayout()
		CType(Me.picBox, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picAvi, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picText_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picConnect, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imgBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdAddSent, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdQA, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblInfoCapt, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblKeyCode, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLinInfoHor, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblLinInfoVert, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblShpMC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picText, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.vsbText, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.mnsMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'_cmdQA_1
		'
		Me._cmdQA_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdQA_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdQA_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdQA_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdQA_1.ImageKey = Me.mstriMAGE_KEY_VIEW_BOTH
		Me._cmdQA_1.ImageList = Me.imlView
		Me.cmdQA.SetIndex(Me._cmdQA_1, CType(1, Short))
		Me._cmdQA_1.Location = New System.Drawing.Point(304, 248)
		Me._cmdQA_1.Name = "_cmdQA_1"
		Me._cmdQA_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdQA_1.Size = New System.Drawing.Size(45, 37)
		Me._cmdQA_1.TabIndex = 3
		Me._cmdQA_1.TabStop = False
		Me._cmdQA_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdQA_1, "Alles aufdecken§00145§")
		Me._cmdQA_1.UseVisualStyleBackColor = False
		Me._cmdQA_1.Visible = False
		'
		'imlView
		'
		Me.imlView.ImageStream = CType(resources.GetObject("imlView.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlView.TransparentColor = System.Drawing.Color.White
		Me.imlView.Images.SetKeyName(0, Me.mstrIMAGE_KEY_VIEW_LEFT)
		Me.imlView.Images.SetKeyName(1, Me.mstriMAGE_KEY_VIEW_BOTH)
		Me.imlView.Images.SetKeyName(2, Me.mstrIMAGE_KEY_VIEW_RIGHT)
		'
		'_cmdQA_2
		'
		Me._cmdQA_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdQA_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdQA_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdQA_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdQA_2.ImageKey = Me.mstrIMAGE_KEY_VIEW_RIGHT
		Me._cmdQA_2.ImageList = Me.imlView
		Me.cmdQA.SetIndex(Me._cmdQA_2, CType(2, Short))
		Me._cmdQA_2.Location = New System.Drawing.Point(360, 248)
		Me._cmdQA_2.Name = "_cmdQA_2"
		Me._cmdQA_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdQA_2.Size = New System.Drawing.Size(45, 37)
		Me._cmdQA_2.TabIndex = 4
		Me._cmdQA_2.TabStop = False
		Me._cmdQA_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdQA_2, "Rechte Hälfte aufdecken§00146§")
		Me._cmdQA_2.UseVisualStyleBackColor = False
		Me._cmdQA_2.Visible = False
		'
		'_cmdQA_0
		'
		Me._cmdQA_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdQA_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdQA_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdQA_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdQA_0.ImageKey = Me.mstrIMAGE_KEY_VIEW_LEFT
		Me._cmdQA_0.ImageList = Me.imlView
		Me.cmdQA.SetIndex(Me._cmdQA_0, CType(0, Short))
		Me._cmdQA_0.Location = New System.Drawing.Point(248, 248)
		Me._cmdQA_0.Name = "_cmdQA_0"
		Me._cmdQA_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdQA_0.Size = New System.Drawing.Size(45, 37)
		Me._cmdQA_0.TabIndex = 2
		Me._cmdQA_0.TabStop = False
		Me._cmdQA_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdQA_0, "Linke Hälfte aufdecken§00147§")
		Me._cmdQA_0.UseVisualStyleBackColor = False
		Me._cmdQA_0.Visible = False
		'
		'cmdReplay
		'
		Me.cmdReplay.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReplay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReplay.Enabled = False
		Me.cmdReplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReplay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReplay.ImageKey = "ReplayOff.bmp"
		Me.cmdReplay.ImageList = Me.imlRecReplay
		Me.cmdReplay.Location = New System.Drawing.Point(120, 80)
		Me.cmdReplay.Name = "cmdReplay"
		Me.cmdReplay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReplay.Size = New System.Drawing.Size(49, 49)
		Me.cmdReplay.TabIndex = 24
		Me.cmdReplay.TabStop = False
		Me.cmdReplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdReplay, "Eigene Aufnahme abspielen§00148§")
		Me.cmdReplay.UseVisualStyleBackColor = False
		'
		'imlRecReplay
		'
		Me.imlRecReplay.ImageStream = CType(resources.GetObject("imlRecReplay.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlRecReplay.TransparentColor = System.Drawing.Color.White
		Me.imlRecReplay.Images.SetKeyName(0, "RecordOn.bmp")
		Me.imlRecReplay.Images.SetKeyName(1, "RecordOff.bmp")
		Me.imlRecReplay.Images.SetKeyName(2, "ReplayOn.bmp")
		Me.imlRecReplay.Images.SetKeyName(3, "ReplayOff.bmp")
		'
		'cmdRecord
		'
		Me.cmdRecord.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecord.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecord.Enabled = False
		Me.cmdRecord.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRecord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecord.ImageKey = "RecordOff.bmp"
		Me.cmdRecord.ImageList = Me.imlRecReplay
		Me.cmdRecord.Location = New System.Drawing.Point(0, 80)
		Me.cmdRecord.Name = "cmdRecord"
		Me.cmdRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecord.Size = New System.Drawing.Size(49, 49)
		Me.cmdRecord.TabIndex = 23
		Me.cmdRecord.TabStop = False
		Me.cmdRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.cmdRecord, "Aufnahme starten§00149§")
		Me.cmdRecord.UseVisualStyleBackColor = False
		'
		'_cmdAddSent_3
		'
		Me._cmdAddSent_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddSent_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddSent_3.Enabled = False
		Me._cmdAddSent_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddSent_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddSent_3.ImageKey = "SentsOff.bmp"
		Me._cmdAddSent_3.ImageList = Me.imlInfoSent
		Me.cmdAddSent.SetIndex(Me._cmdAddSent_3, CType(3, Short))
		Me._cmdAddSent_3.Location = New System.Drawing.Point(144, 24)
		Me._cmdAddSent_3.Name = "_cmdAddSent_3"
		Me._cmdAddSent_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddSent_3.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddSent_3.TabIndex = 18
		Me._cmdAddSent_3.TabStop = False
		Me._cmdAddSent_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddSent_3, "Alle Sätze§00150§")
		Me._cmdAddSent_3.UseVisualStyleBackColor = False
		'
		'imlInfoSent
		'
		Me.imlInfoSent.ImageStream = CType(resources.GetObject("imlInfoSent.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlInfoSent.TransparentColor = System.Drawing.Color.White
		Me.imlInfoSent.Images.SetKeyName(0, "InfoOn.bmp")
		Me.imlInfoSent.Images.SetKeyName(1, "InfoOff.bmp")
		Me.imlInfoSent.Images.SetKeyName(2, "InfosOn.bmp")
		Me.imlInfoSent.Images.SetKeyName(3, "InfosOff.bmp")
		Me.imlInfoSent.Images.SetKeyName(4, "SentOn.bmp")
		Me.imlInfoSent.Images.SetKeyName(5, "SentOff.bmp")
		Me.imlInfoSent.Images.SetKeyName(6, "SentsOn.bmp")
		Me.imlInfoSent.Images.SetKeyName(7, "SentsOff.bmp")
		'
		'_cmdAddSent_1
		'
		Me._cmdAddSent_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddSent_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddSent_1.Enabled = False
		Me._cmdAddSent_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddSent_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddSent_1.ImageKey = "SentOff.bmp"
		Me._cmdAddSent_1.ImageList = Me.imlInfoSent
		Me.cmdAddSent.SetIndex(Me._cmdAddSent_1, CType(1, Short))
		Me._cmdAddSent_1.Location = New System.Drawing.Point(120, 24)
		Me._cmdAddSent_1.Name = "_cmdAddSent_1"
		Me._cmdAddSent_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddSent_1.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddSent_1.TabIndex = 16
		Me._cmdAddSent_1.TabStop = False
		Me._cmdAddSent_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddSent_1, "Nächster Satz§00151§")
		Me._cmdAddSent_1.UseVisualStyleBackColor = False
		'
		'_cmdAddInfo_3
		'
		Me._cmdAddInfo_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddInfo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddInfo_3.Enabled = False
		Me._cmdAddInfo_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddInfo_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddInfo_3.ImageKey = "InfosOff.bmp"
		Me._cmdAddInfo_3.ImageList = Me.imlInfoSent
		Me.cmdAddInfo.SetIndex(Me._cmdAddInfo_3, CType(3, Short))
		Me._cmdAddInfo_3.Location = New System.Drawing.Point(144, 0)
		Me._cmdAddInfo_3.Name = "_cmdAddInfo_3"
		Me._cmdAddInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddInfo_3.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddInfo_3.TabIndex = 17
		Me._cmdAddInfo_3.TabStop = False
		Me._cmdAddInfo_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddInfo_3, "Alle Lernhilfen§00152§")
		Me._cmdAddInfo_3.UseVisualStyleBackColor = False
		'
		'_cmdAddInfo_1
		'
		Me._cmdAddInfo_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddInfo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddInfo_1.Enabled = False
		Me._cmdAddInfo_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddInfo_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddInfo_1.ImageKey = "InfoOff.bmp"
		Me._cmdAddInfo_1.ImageList = Me.imlInfoSent
		Me.cmdAddInfo.SetIndex(Me._cmdAddInfo_1, CType(1, Short))
		Me._cmdAddInfo_1.Location = New System.Drawing.Point(120, 0)
		Me._cmdAddInfo_1.Name = "_cmdAddInfo_1"
		Me._cmdAddInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddInfo_1.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddInfo_1.TabIndex = 15
		Me._cmdAddInfo_1.TabStop = False
		Me._cmdAddInfo_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddInfo_1, "Nächste Lernhilfe§00153§")
		Me._cmdAddInfo_1.UseVisualStyleBackColor = False
		'
		'_cmdAddSent_0
		'
		Me._cmdAddSent_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddSent_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddSent_0.Enabled = False
		Me._cmdAddSent_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddSent_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddSent_0.ImageKey = "SentOff.bmp"
		Me._cmdAddSent_0.ImageList = Me.imlInfoSent
		Me.cmdAddSent.SetIndex(Me._cmdAddSent_0, CType(0, Short))
		Me._cmdAddSent_0.Location = New System.Drawing.Point(24, 24)
		Me._cmdAddSent_0.Name = "_cmdAddSent_0"
		Me._cmdAddSent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddSent_0.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddSent_0.TabIndex = 12
		Me._cmdAddSent_0.TabStop = False
		Me._cmdAddSent_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddSent_0, "Nächster Satz§00154§")
		Me._cmdAddSent_0.UseVisualStyleBackColor = False
		'
		'_cmdAddSent_2
		'
		Me._cmdAddSent_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddSent_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddSent_2.Enabled = False
		Me._cmdAddSent_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddSent_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddSent_2.ImageKey = "SentsOff.bmp"
		Me._cmdAddSent_2.ImageList = Me.imlInfoSent
		Me.cmdAddSent.SetIndex(Me._cmdAddSent_2, CType(2, Short))
		Me._cmdAddSent_2.Location = New System.Drawing.Point(0, 24)
		Me._cmdAddSent_2.Name = "_cmdAddSent_2"
		Me._cmdAddSent_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddSent_2.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddSent_2.TabIndex = 14
		Me._cmdAddSent_2.TabStop = False
		Me._cmdAddSent_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddSent_2, "Alle Sätze§00155§")
		Me._cmdAddSent_2.UseVisualStyleBackColor = False
		'
		'_cmdAddInfo_0
		'
		Me._cmdAddInfo_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddInfo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddInfo_0.Enabled = False
		Me._cmdAddInfo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddInfo_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddInfo_0.ImageKey = "InfoOff.bmp"
		Me._cmdAddInfo_0.ImageList = Me.imlInfoSent
		Me.cmdAddInfo.SetIndex(Me._cmdAddInfo_0, CType(0, Short))
		Me._cmdAddInfo_0.Location = New System.Drawing.Point(24, 0)
		Me._cmdAddInfo_0.Name = "_cmdAddInfo_0"
		Me._cmdAddInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddInfo_0.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddInfo_0.TabIndex = 11
		Me._cmdAddInfo_0.TabStop = False
		Me._cmdAddInfo_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddInfo_0, "Nächste Lernhilfe§00156§")
		Me._cmdAddInfo_0.UseVisualStyleBackColor = False
		'
		'_cmdAddInfo_2
		'
		Me._cmdAddInfo_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAddInfo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAddInfo_2.Enabled = False
		Me._cmdAddInfo_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAddInfo_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAddInfo_2.ImageKey = "InfosOff.bmp"
		Me._cmdAddInfo_2.ImageList = Me.imlInfoSent
		Me.cmdAddInfo.SetIndex(Me._cmdAddInfo_2, CType(2, Short))
		Me._cmdAddInfo_2.Location = New System.Drawing.Point(0, 0)
		Me._cmdAddInfo_2.Name = "_cmdAddInfo_2"
		Me._cmdAddInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAddInfo_2.Size = New System.Drawing.Size(25, 25)
		Me._cmdAddInfo_2.TabIndex = 13
		Me._cmdAddInfo_2.TabStop = False
		Me._cmdAddInfo_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdAddInfo_2, "Alle Lernhilfen§00157§")
		Me._cmdAddInfo_2.UseVisualStyleBackColor = False
		'
		'f3dInfo
		'
		Me.f3dInfo.BackColor = System.Drawing.SystemColors.Control
		Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_5)
		Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_4)
		Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_3)
		Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_2)
		Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_1)
		Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_0)
		Me.f3dInfo.Controls.Add(Me.chkShowCorrLink)
		Me.f3dInfo.Controls.Add(Me.cmdExamEval)
		Me.f3dInfo.Controls.Add(Me.cmdMixWords)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_5)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_4)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_3)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_2)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_1)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_0)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_5)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_4)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_3)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_2)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_1)
		Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_0)
		Me.f3dInfo.Controls.Add(Me._lblInfoCapt_1)
		Me.f3dInfo.Controls.Add(Me._lblInfoCapt_0)
		Me.f3dInfo.Controls.Add(Me._lblInfoCapt_2)
		Me.f3dInfo.Controls.Add(Me._lblInfoCapt_3)
		Me.f3dInfo.Controls.Add(Me._lblInfoCapt_4)
		Me.f3dInfo.Controls.Add(Me._lblInfoCapt_5)
		Me.f3dInfo.Controls.Add(Me._lblInfo_2)
		Me.f3dInfo.Controls.Add(Me._lblInfo_3)
		Me.f3dInfo.Controls.Add(Me._lblInfo_4)
		Me.f3dInfo.Controls.Add(Me._lblInfo_1)
		Me.f3dInfo.Controls.Add(Me._lblInfo_0)
		Me.f3dInfo.Controls.Add(Me._lblInfo_5)
		Me.f3dInfo.Controls.Add(Me.lblShpInfo)
		Me.f3dInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.f3dInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.f3dInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.f3dInfo.Location = New System.Drawing.Point(432, 304)
		Me.f3dInfo.Name = "f3dInfo"
		Me.f3dInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.f3dInfo.Size = New System.Drawing.Size(97, 129)
		Me.f3dInfo.TabIndex = 31
		Me.f3dInfo.Visible = False
		'
		'_lblImgInfoCapt_5
		'
		Me._lblImgInfoCapt_5.ImageList = Me.imlInfoCapt
		Me._lblImgInfoCapt_5.Location = New System.Drawing.Point(8, 99)
		Me._lblImgInfoCapt_5.Name = "_lblImgInfoCapt_5"
		Me._lblImgInfoCapt_5.Size = New System.Drawing.Size(16, 20)
		Me._lblImgInfoCapt_5.TabIndex = 81
		'
		'imlInfoCapt
		'
		Me.imlInfoCapt.ImageStream = CType(resources.GetObject("imlInfoCapt.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlInfoCapt.TransparentColor = System.Drawing.Color.White
		Me.imlInfoCapt.Images.SetKeyName(0, "Progress.bmp")
		Me.imlInfoCapt.Images.SetKeyName(1, "Points.bmp")
		Me.imlInfoCapt.Images.SetKeyName(2, "PerCent.bmp")
		Me.imlInfoCapt.Images.SetKeyName(3, "Time.bmp")
		Me.imlInfoCapt.Images.SetKeyName(4, "Speed.bmp")
		Me.imlInfoCapt.Images.SetKeyName(5, "Mark.bmp")
		'
		'_lblImgInfoCapt_4
		'
		Me._lblImgInfoCapt_4.ImageList = Me.imlInfoCapt
		Me._lblImgInfoCapt_4.Location = New System.Drawing.Point(8, 75)
		Me._lblImgInfoCapt_4.Name = "_lblImgInfoCapt_4"
		Me._lblImgInfoCapt_4.Size = New System.Drawing.Size(16, 20)
		Me._lblImgInfoCapt_4.TabIndex = 80
		'
		'_lblImgInfoCapt_3
		'
		Me._lblImgInfoCapt_3.ImageList = Me.imlInfoCapt
		Me._lblImgInfoCapt_3.Location = New System.Drawing.Point(8, 51)
		Me._lblImgInfoCapt_3.Name = "_lblImgInfoCapt_3"
		Me._lblImgInfoCapt_3.Size = New System.Drawing.Size(16, 20)
		Me._lblImgInfoCapt_3.TabIndex = 79
		'
		'_lblImgInfoCapt_2
		'
		Me._lblImgInfoCapt_2.ImageList = Me.imlInfoCapt
		Me._lblImgInfoCapt_2.Location = New System.Drawing.Point(8, 27)
		Me._lblImgInfoCapt_2.Name = "_lblImgInfoCapt_2"
		Me._lblImgInfoCapt_2.Size = New System.Drawing.Size(16, 20)
		Me._lblImgInfoCapt_2.TabIndex = 78
		'
		'_lblImgInfoCapt_1
		'
		Me._lblImgInfoCapt_1.ImageList = Me.imlInfoCapt
		Me._lblImgInfoCapt_1.Location = New System.Drawing.Point(8, 3)
		Me._lblImgInfoCapt_1.Name = "_lblImgInfoCapt_1"
		Me._lblImgInfoCapt_1.Size = New System.Drawing.Size(16, 20)
		Me._lblImgInfoCapt_1.TabIndex = 77
		'
		'_lblImgInfoCapt_0
		'
		Me._lblImgInfoCapt_0.ImageList = Me.imlInfoCapt
		Me._lblImgInfoCapt_0.Location = New System.Drawing.Point(8, 0)
		Me._lblImgInfoCapt_0.Name = "_lblImgInfoCapt_0"
		Me._lblImgInfoCapt_0.Size = New System.Drawing.Size(16, 20)
		Me._lblImgInfoCapt_0.TabIndex = 76
		'
		'chkShowCorrLink
		'
		Me.chkShowCorrLink.BackColor = System.Drawing.SystemColors.Highlight
		Me.chkShowCorrLink.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowCorrLink.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkShowCorrLink.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.chkShowCorrLink.Location = New System.Drawing.Point(8, 104)
		Me.chkShowCorrLink.Name = "chkShowCorrLink"
		Me.chkShowCorrLink.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShowCorrLink.Size = New System.Drawing.Size(81, 17)
		Me.chkShowCorrLink.TabIndex = 44
		Me.chkShowCorrLink.Text = "&Lösungen§00158§"
		Me.chkShowCorrLink.UseVisualStyleBackColor = False
		Me.chkShowCorrLink.Visible = False
		'
		'cmdExamEval
		'
		Me.cmdExamEval.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExamEval.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExamEval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExamEval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExamEval.Location = New System.Drawing.Point(8, 96)
		Me.cmdExamEval.Name = "cmdExamEval"
		Me.cmdExamEval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExamEval.Size = New System.Drawing.Size(81, 25)
		Me.cmdExamEval.TabIndex = 26
		Me.cmdExamEval.TabStop = False
		Me.cmdExamEval.Text = "Auswerten§00159§"
		Me.cmdExamEval.UseVisualStyleBackColor = False
		Me.cmdExamEval.Visible = False
		'
		'cmdMixWords
		'
		Me.cmdMixWords.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMixWords.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMixWords.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMixWords.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMixWords.Location = New System.Drawing.Point(8, 96)
		Me.cmdMixWords.Name = "cmdMixWords"
		Me.cmdMixWords.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMixWords.Size = New System.Drawing.Size(81, 25)
		Me.cmdMixWords.TabIndex = 25
		Me.cmdMixWords.TabStop = False
		Me.cmdMixWords.Text = "&Mischen§00160§"
		Me.cmdMixWords.UseVisualStyleBackColor = False
		Me.cmdMixWords.Visible = False
		'
		'_lblLinInfoHor_5
		'
		Me._lblLinInfoHor_5.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoHor_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoHor_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoHor_5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_5, CType(5, Short))
		Me._lblLinInfoHor_5.Location = New System.Drawing.Point(8, 120)
		Me._lblLinInfoHor_5.Name = "_lblLinInfoHor_5"
		Me._lblLinInfoHor_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoHor_5.Size = New System.Drawing.Size(80, 1)
		Me._lblLinInfoHor_5.TabIndex = 56
		Me._lblLinInfoHor_5.Visible = False
		'
		'_lblLinInfoHor_4
		'
		Me._lblLinInfoHor_4.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoHor_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoHor_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoHor_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_4, CType(4, Short))
		Me._lblLinInfoHor_4.Location = New System.Drawing.Point(8, 96)
		Me._lblLinInfoHor_4.Name = "_lblLinInfoHor_4"
		Me._lblLinInfoHor_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoHor_4.Size = New System.Drawing.Size(80, 1)
		Me._lblLinInfoHor_4.TabIndex = 55
		Me._lblLinInfoHor_4.Visible = False
		'
		'_lblLinInfoHor_3
		'
		Me._lblLinInfoHor_3.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoHor_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoHor_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoHor_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_3, CType(3, Short))
		Me._lblLinInfoHor_3.Location = New System.Drawing.Point(8, 72)
		Me._lblLinInfoHor_3.Name = "_lblLinInfoHor_3"
		Me._lblLinInfoHor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoHor_3.Size = New System.Drawing.Size(80, 1)
		Me._lblLinInfoHor_3.TabIndex = 54
		Me._lblLinInfoHor_3.Visible = False
		'
		'_lblLinInfoHor_2
		'
		Me._lblLinInfoHor_2.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoHor_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoHor_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoHor_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_2, CType(2, Short))
		Me._lblLinInfoHor_2.Location = New System.Drawing.Point(8, 48)
		Me._lblLinInfoHor_2.Name = "_lblLinInfoHor_2"
		Me._lblLinInfoHor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoHor_2.Size = New System.Drawing.Size(80, 1)
		Me._lblLinInfoHor_2.TabIndex = 53
		Me._lblLinInfoHor_2.Visible = False
		'
		'_lblLinInfoHor_1
		'
		Me._lblLinInfoHor_1.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoHor_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoHor_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoHor_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_1, CType(1, Short))
		Me._lblLinInfoHor_1.Location = New System.Drawing.Point(8, 24)
		Me._lblLinInfoHor_1.Name = "_lblLinInfoHor_1"
		Me._lblLinInfoHor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoHor_1.Size = New System.Drawing.Size(80, 1)
		Me._lblLinInfoHor_1.TabIndex = 52
		Me._lblLinInfoHor_1.Visible = False
		'
		'_lblLinInfoHor_0
		'
		Me._lblLinInfoHor_0.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoHor_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoHor_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoHor_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_0, CType(0, Short))
		Me._lblLinInfoHor_0.Location = New System.Drawing.Point(8, 14)
		Me._lblLinInfoHor_0.Name = "_lblLinInfoHor_0"
		Me._lblLinInfoHor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoHor_0.Size = New System.Drawing.Size(80, 1)
		Me._lblLinInfoHor_0.TabIndex = 51
		Me._lblLinInfoHor_0.Visible = False
		'
		'_lblLinInfoVert_5
		'
		Me._lblLinInfoVert_5.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoVert_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoVert_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoVert_5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoVert.SetIndex(Me._lblLinInfoVert_5, CType(5, Short))
		Me._lblLinInfoVert_5.Location = New System.Drawing.Point(88, 114)
		Me._lblLinInfoVert_5.Name = "_lblLinInfoVert_5"
		Me._lblLinInfoVert_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoVert_5.Size = New System.Drawing.Size(1, 7)
		Me._lblLinInfoVert_5.TabIndex = 50
		Me._lblLinInfoVert_5.Visible = False
		'
		'_lblLinInfoVert_4
		'
		Me._lblLinInfoVert_4.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoVert_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoVert_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoVert_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoVert.SetIndex(Me._lblLinInfoVert_4, CType(4, Short))
		Me._lblLinInfoVert_4.Location = New System.Drawing.Point(88, 90)
		Me._lblLinInfoVert_4.Name = "_lblLinInfoVert_4"
		Me._lblLinInfoVert_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoVert_4.Size = New System.Drawing.Size(1, 7)
		Me._lblLinInfoVert_4.TabIndex = 49
		Me._lblLinInfoVert_4.Visible = False
		'
		'_lblLinInfoVert_3
		'
		Me._lblLinInfoVert_3.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoVert_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoVert_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoVert_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoVert.SetIndex(Me._lblLinInfoVert_3, CType(3, Short))
		Me._lblLinInfoVert_3.Location = New System.Drawing.Point(88, 66)
		Me._lblLinInfoVert_3.Name = "_lblLinInfoVert_3"
		Me._lblLinInfoVert_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoVert_3.Size = New System.Drawing.Size(1, 7)
		Me._lblLinInfoVert_3.TabIndex = 48
		Me._lblLinInfoVert_3.Visible = False
		'
		'_lblLinInfoVert_2
		'
		Me._lblLinInfoVert_2.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoVert_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoVert_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoVert_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoVert.SetIndex(Me._lblLinInfoVert_2, CType(2, Short))
		Me._lblLinInfoVert_2.Location = New System.Drawing.Point(88, 42)
		Me._lblLinInfoVert_2.Name = "_lblLinInfoVert_2"
		Me._lblLinInfoVert_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoVert_2.Size = New System.Drawing.Size(1, 7)
		Me._lblLinInfoVert_2.TabIndex = 47
		Me._lblLinInfoVert_2.Visible = False
		'
		'_lblLinInfoVert_1
		'
		Me._lblLinInfoVert_1.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoVert_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoVert_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoVert_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoVert.SetIndex(Me._lblLinInfoVert_1, CType(1, Short))
		Me._lblLinInfoVert_1.Location = New System.Drawing.Point(88, 18)
		Me._lblLinInfoVert_1.Name = "_lblLinInfoVert_1"
		Me._lblLinInfoVert_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoVert_1.Size = New System.Drawing.Size(1, 7)
		Me._lblLinInfoVert_1.TabIndex = 46
		Me._lblLinInfoVert_1.Visible = False
		'
		'_lblLinInfoVert_0
		'
		Me._lblLinInfoVert_0.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblLinInfoVert_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLinInfoVert_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLinInfoVert_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblLinInfoVert.SetIndex(Me._lblLinInfoVert_0, CType(0, Short))
		Me._lblLinInfoVert_0.Location = New System.Drawing.Point(88, 8)
		Me._lblLinInfoVert_0.Name = "_lblLinInfoVert_0"
		Me._lblLinInfoVert_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLinInfoVert_0.Size = New System.Drawing.Size(1, 7)
		Me._lblLinInfoVert_0.TabIndex = 45
		Me._lblLinInfoVert_0.Visible = False
		'
		'_lblInfoCapt_1
		'
		Me._lblInfoCapt_1.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblInfoCapt_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfoCapt_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfoCapt_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_1, CType(1, Short))
		Me._lblInfoCapt_1.Location = New System.Drawing.Point(8, 8)
		Me._lblInfoCapt_1.Name = "_lblInfoCapt_1"
		Me._lblInfoCapt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfoCapt_1.Size = New System.Drawing.Size(97, 17)
		Me._lblInfoCapt_1.TabIndex = 37
		Me._lblInfoCapt_1.Visible = False
		'
		'_lblInfoCapt_0
		'
		Me._lblInfoCapt_0.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblInfoCapt_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfoCapt_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfoCapt_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_0, CType(0, Short))
		Me._lblInfoCapt_0.Location = New System.Drawing.Point(8, 0)
		Me._lblInfoCapt_0.Name = "_lblInfoCapt_0"
		Me._lblInfoCapt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfoCapt_0.Size = New System.Drawing.Size(97, 17)
		Me._lblInfoCapt_0.TabIndex = 36
		Me._lblInfoCapt_0.Visible = False
		'
		'_lblInfoCapt_2
		'
		Me._lblInfoCapt_2.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblInfoCapt_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfoCapt_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfoCapt_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_2, CType(2, Short))
		Me._lblInfoCapt_2.Location = New System.Drawing.Point(8, 32)
		Me._lblInfoCapt_2.Name = "_lblInfoCapt_2"
		Me._lblInfoCapt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfoCapt_2.Size = New System.Drawing.Size(97, 17)
		Me._lblInfoCapt_2.TabIndex = 35
		Me._lblInfoCapt_2.Visible = False
		'
		'_lblInfoCapt_3
		'
		Me._lblInfoCapt_3.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblInfoCapt_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfoCapt_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfoCapt_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_3, CType(3, Short))
		Me._lblInfoCapt_3.Location = New System.Drawing.Point(8, 56)
		Me._lblInfoCapt_3.Name = "_lblInfoCapt_3"
		Me._lblInfoCapt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfoCapt_3.Size = New System.Drawing.Size(97, 17)
		Me._lblInfoCapt_3.TabIndex = 34
		Me._lblInfoCapt_3.Visible = False
		'
		'_lblInfoCapt_4
		'
		Me._lblInfoCapt_4.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblInfoCapt_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfoCapt_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfoCapt_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_4, CType(4, Short))
		Me._lblInfoCapt_4.Location = New System.Drawing.Point(8, 80)
		Me._lblInfoCapt_4.Name = "_lblInfoCapt_4"
		Me._lblInfoCapt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfoCapt_4.Size = New System.Drawing.Size(97, 17)
		Me._lblInfoCapt_4.TabIndex = 33
		Me._lblInfoCapt_4.Visible = False
		'
		'_lblInfoCapt_5
		'
		Me._lblInfoCapt_5.BackColor = System.Drawing.SystemColors.Highlight
		Me._lblInfoCapt_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfoCapt_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfoCapt_5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_5, CType(5, Short))
		Me._lblInfoCapt_5.Location = New System.Drawing.Point(8, 104)
		Me._lblInfoCapt_5.Name = "_lblInfoCapt_5"
		Me._lblInfoCapt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfoCapt_5.Size = New System.Drawing.Size(97, 17)
		Me._lblInfoCapt_5.TabIndex = 32
		Me._lblInfoCapt_5.Visible = False
		'
		'_lblInfo_2
		'
		Me._lblInfo_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblInfo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfo_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfo_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.SetIndex(Me._lblInfo_2, CType(2, Short))
		Me._lblInfo_2.Location = New System.Drawing.Point(24, 32)
		Me._lblInfo_2.Name = "_lblInfo_2"
		Me._lblInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfo_2.Size = New System.Drawing.Size(61, 17)
		Me._lblInfo_2.TabIndex = 41
		Me._lblInfo_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblInfo_3
		'
		Me._lblInfo_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblInfo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfo_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfo_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.SetIndex(Me._lblInfo_3, CType(3, Short))
		Me._lblInfo_3.Location = New System.Drawing.Point(24, 56)
		Me._lblInfo_3.Name = "_lblInfo_3"
		Me._lblInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfo_3.Size = New System.Drawing.Size(61, 17)
		Me._lblInfo_3.TabIndex = 43
		Me._lblInfo_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblInfo_4
		'
		Me._lblInfo_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblInfo_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfo_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfo_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.SetIndex(Me._lblInfo_4, CType(4, Short))
		Me._lblInfo_4.Location = New System.Drawing.Point(24, 80)
		Me._lblInfo_4.Name = "_lblInfo_4"
		Me._lblInfo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfo_4.Size = New System.Drawing.Size(61, 17)
		Me._lblInfo_4.TabIndex = 40
		Me._lblInfo_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblInfo_1
		'
		Me._lblInfo_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblInfo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfo_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfo_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.SetIndex(Me._lblInfo_1, CType(1, Short))
		Me._lblInfo_1.Location = New System.Drawing.Point(24, 8)
		Me._lblInfo_1.Name = "_lblInfo_1"
		Me._lblInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfo_1.Size = New System.Drawing.Size(61, 17)
		Me._lblInfo_1.TabIndex = 42
		Me._lblInfo_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblInfo_0
		'
		Me._lblInfo_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblInfo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfo_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfo_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.SetIndex(Me._lblInfo_0, CType(0, Short))
		Me._lblInfo_0.Location = New System.Drawing.Point(24, 0)
		Me._lblInfo_0.Name = "_lblInfo_0"
		Me._lblInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfo_0.Size = New System.Drawing.Size(61, 17)
		Me._lblInfo_0.TabIndex = 39
		Me._lblInfo_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._lblInfo_0.Visible = False
		'
		'_lblInfo_5
		'
		Me._lblInfo_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblInfo_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInfo_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInfo_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.SetIndex(Me._lblInfo_5, CType(5, Short))
		Me._lblInfo_5.Location = New System.Drawing.Point(24, 104)
		Me._lblInfo_5.Name = "_lblInfo_5"
		Me._lblInfo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInfo_5.Size = New System.Drawing.Size(61, 17)
		Me._lblInfo_5.TabIndex = 38
		Me._lblInfo_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblShpInfo
		'
		Me.lblShpInfo.BackColor = System.Drawing.SystemColors.Highlight
		Me.lblShpInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblShpInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblShpInfo.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblShpInfo.Location = New System.Drawing.Point(0, 0)
		Me.lblShpInfo.Name = "lblShpInfo"
		Me.lblShpInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblShpInfo.Size = New System.Drawing.Size(97, 129)
		Me.lblShpInfo.TabIndex = 57
		'
		'f3dControls
		'
		Me.f3dControls.BackColor = System.Drawing.SystemColors.Control
		Me.f3dControls.Controls.Add(Me.cmdReplay)
		Me.f3dControls.Controls.Add(Me.cmdSolve2)
		Me.f3dControls.Controls.Add(Me.cmdSolve)
		Me.f3dControls.Controls.Add(Me.cmdRecord)
		Me.f3dControls.Controls.Add(Me.cmdRight2)
		Me.f3dControls.Controls.Add(Me.cmdHint)
		Me.f3dControls.Controls.Add(Me.cmdRight)
		Me.f3dControls.Controls.Add(Me.cmdWrong)
		Me.f3dControls.Controls.Add(Me.cmdWrong2)
		Me.f3dControls.Controls.Add(Me._cmdAddSent_3)
		Me.f3dControls.Controls.Add(Me._cmdAddSent_1)
		Me.f3dControls.Controls.Add(Me._cmdAddInfo_3)
		Me.f3dControls.Controls.Add(Me._cmdAddInfo_1)
		Me.f3dControls.Controls.Add(Me.cmdLearned)
		Me.f3dControls.Controls.Add(Me.cmdLearned2)
		Me.f3dControls.Controls.Add(Me._cmdAddSent_0)
		Me.f3dControls.Controls.Add(Me._cmdAddSent_2)
		Me.f3dControls.Controls.Add(Me._cmdAddInfo_0)
		Me.f3dControls.Controls.Add(Me._cmdAddInfo_2)
		Me.f3dControls.Cursor = System.Windows.Forms.Cursors.Default
		Me.f3dControls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.f3dControls.ForeColor = System.Drawing.SystemColors.ControlText
		Me.f3dControls.Location = New System.Drawing.Point(232, 304)
		Me.f3dControls.Name = "f3dControls"
		Me.f3dControls.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.f3dControls.Size = New System.Drawing.Size(173, 129)
		Me.f3dControls.TabIndex = 30
		'
		'cmdSolve2
		'
		Me.cmdSolve2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSolve2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSolve2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSolve2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSolve2.Location = New System.Drawing.Point(48, 112)
		Me.cmdSolve2.Name = "cmdSolve2"
		Me.cmdSolve2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSolve2.Size = New System.Drawing.Size(73, 17)
		Me.cmdSolve2.TabIndex = 19
		Me.cmdSolve2.TabStop = False
		Me.cmdSolve2.UseVisualStyleBackColor = False
		'
		'cmdSolve
		'
		Me.cmdSolve.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSolve.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSolve.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSolve.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSolve.Location = New System.Drawing.Point(48, 80)
		Me.cmdSolve.Name = "cmdSolve"
		Me.cmdSolve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSolve.Size = New System.Drawing.Size(73, 33)
		Me.cmdSolve.TabIndex = 6
		Me.cmdSolve.TabStop = False
		Me.cmdSolve.Text = "&Lösung§00161§"
		Me.cmdSolve.UseVisualStyleBackColor = False
		'
		'cmdRight2
		'
		Me.cmdRight2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRight2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRight2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRight2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRight2.Location = New System.Drawing.Point(152, 48)
		Me.cmdRight2.Name = "cmdRight2"
		Me.cmdRight2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRight2.Size = New System.Drawing.Size(17, 33)
		Me.cmdRight2.TabIndex = 20
		Me.cmdRight2.TabStop = False
		Me.cmdRight2.UseVisualStyleBackColor = False
		'
		'cmdHint
		'
		Me.cmdHint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHint.Enabled = False
		Me.cmdHint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHint.Location = New System.Drawing.Point(16, 48)
		Me.cmdHint.Name = "cmdHint"
		Me.cmdHint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHint.Size = New System.Drawing.Size(137, 33)
		Me.cmdHint.TabIndex = 7
		Me.cmdHint.TabStop = False
		Me.cmdHint.Text = "&Vorsagen§00162§"
		Me.cmdHint.UseVisualStyleBackColor = False
		'
		'cmdRight
		'
		Me.cmdRight.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRight.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRight.Enabled = False
		Me.cmdRight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRight.Location = New System.Drawing.Point(84, 48)
		Me.cmdRight.Name = "cmdRight"
		Me.cmdRight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRight.Size = New System.Drawing.Size(69, 33)
		Me.cmdRight.TabIndex = 8
		Me.cmdRight.TabStop = False
		Me.cmdRight.Text = "&Richtig§00163§"
		Me.cmdRight.UseVisualStyleBackColor = False
		'
		'cmdWrong
		'
		Me.cmdWrong.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWrong.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWrong.Enabled = False
		Me.cmdWrong.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWrong.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWrong.Location = New System.Drawing.Point(16, 48)
		Me.cmdWrong.Name = "cmdWrong"
		Me.cmdWrong.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWrong.Size = New System.Drawing.Size(69, 33)
		Me.cmdWrong.TabIndex = 9
		Me.cmdWrong.TabStop = False
		Me.cmdWrong.Text = "&Falsch§00164§"
		Me.cmdWrong.UseVisualStyleBackColor = False
		'
		'cmdWrong2
		'
		Me.cmdWrong2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWrong2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWrong2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWrong2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWrong2.Location = New System.Drawing.Point(0, 48)
		Me.cmdWrong2.Name = "cmdWrong2"
		Me.cmdWrong2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWrong2.Size = New System.Drawing.Size(17, 33)
		Me.cmdWrong2.TabIndex = 21
		Me.cmdWrong2.TabStop = False
		Me.cmdWrong2.UseVisualStyleBackColor = False
		'
		'cmdLearned
		'
		Me.cmdLearned.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLearned.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLearned.Enabled = False
		Me.cmdLearned.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLearned.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLearned.Location = New System.Drawing.Point(48, 16)
		Me.cmdLearned.Name = "cmdLearned"
		Me.cmdLearned.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLearned.Size = New System.Drawing.Size(73, 33)
		Me.cmdLearned.TabIndex = 10
		Me.cmdLearned.TabStop = False
		Me.cmdLearned.Text = "&Trainiert§00165§"
		Me.cmdLearned.UseVisualStyleBackColor = False
		'
		'cmdLearned2
		'
		Me.cmdLearned2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLearned2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLearned2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLearned2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLearned2.Location = New System.Drawing.Point(48, 0)
		Me.cmdLearned2.Name = "cmdLearned2"
		Me.cmdLearned2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLearned2.Size = New System.Drawing.Size(73, 17)
		Me.cmdLearned2.TabIndex = 22
		Me.cmdLearned2.TabStop = False
		Me.cmdLearned2.UseVisualStyleBackColor = False
		'
		'_vsbText_1
		'
		Me._vsbText_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.vsbText.SetIndex(Me._vsbText_1, CType(1, Short))
		Me._vsbText_1.LargeChange = 1
		Me._vsbText_1.Location = New System.Drawing.Point(240, 32)
		Me._vsbText_1.Maximum = 32767
		Me._vsbText_1.Name = "_vsbText_1"
		Me._vsbText_1.Size = New System.Drawing.Size(12, 41)
		Me._vsbText_1.TabIndex = 1
		Me._vsbText_1.Visible = False
		'
		'picBox
		'
		Me.picBox.BackColor = System.Drawing.SystemColors.Window
		Me.picBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.picBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picBox.Location = New System.Drawing.Point(16, 304)
		Me.picBox.Name = "picBox"
		Me.picBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picBox.Size = New System.Drawing.Size(173, 129)
		Me.picBox.TabIndex = 5
		Me.picBox.TabStop = False
		'
		'tmrMedia
		'
		Me.tmrMedia.Interval = 1
		'
		'picAvi
		'
		Me.picAvi.BackColor = System.Drawing.SystemColors.Control
		Me.picAvi.Cursor = System.Windows.Forms.Cursors.Default
		Me.picAvi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picAvi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picAvi.Location = New System.Drawing.Point(48, 368)
		Me.picAvi.Name = "picAvi"
		Me.picAvi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picAvi.Size = New System.Drawing.Size(25, 25)
		Me.picAvi.TabIndex = 28
		Me.picAvi.TabStop = False
		Me.picAvi.Visible = False
		'
		'_picText_1
		'
		Me._picText_1.BackColor = System.Drawing.SystemColors.Window
		Me._picText_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._picText_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picText_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picText_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picText.SetIndex(Me._picText_1, CType(1, Short))
		Me._picText_1.Location = New System.Drawing.Point(16, 32)
		Me._picText_1.Name = "_picText_1"
		Me._picText_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picText_1.Size = New System.Drawing.Size(233, 41)
		Me._picText_1.TabIndex = 0
		Me._picText_1.TabStop = False
		Me._picText_1.Visible = False
		'
		'picConnect
		'
		Me.picConnect.BackColor = System.Drawing.SystemColors.Control
		Me.picConnect.Cursor = System.Windows.Forms.Cursors.Default
		Me.picConnect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picConnect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picConnect.Location = New System.Drawing.Point(264, 32)
		Me.picConnect.Name = "picConnect"
		Me.picConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picConnect.Size = New System.Drawing.Size(121, 41)
		Me.picConnect.TabIndex = 60
		Me.picConnect.TabStop = False
		Me.picConnect.Visible = False
		'
		'imgBitmap
		'
		Me.imgBitmap.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgBitmap.Location = New System.Drawing.Point(80, 368)
		Me.imgBitmap.Name = "imgBitmap"
		Me.imgBitmap.Size = New System.Drawing.Size(20, 22)
		Me.imgBitmap.TabIndex = 61
		Me.imgBitmap.TabStop = False
		Me.imgBitmap.Visible = False
		'
		'_lblKeyCode_1
		'
		Me._lblKeyCode_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblKeyCode_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKeyCode_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblKeyCode_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKeyCode.SetIndex(Me._lblKeyCode_1, CType(1, Short))
		Me._lblKeyCode_1.Location = New System.Drawing.Point(0, 32)
		Me._lblKeyCode_1.Name = "_lblKeyCode_1"
		Me._lblKeyCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKeyCode_1.Size = New System.Drawing.Size(13, 41)
		Me._lblKeyCode_1.TabIndex = 27
		Me._lblKeyCode_1.Text = "m"
		Me._lblKeyCode_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._lblKeyCode_1.Visible = False
		'
		'_lblShpMC_1
		'
		Me._lblShpMC_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._lblShpMC_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblShpMC_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblShpMC_1.ForeColor = System.Drawing.Color.Black
		Me.lblShpMC.SetIndex(Me._lblShpMC_1, CType(1, Short))
		Me._lblShpMC_1.Location = New System.Drawing.Point(48, 80)
		Me._lblShpMC_1.Name = "_lblShpMC_1"
		Me._lblShpMC_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblShpMC_1.Size = New System.Drawing.Size(33, 25)
		Me._lblShpMC_1.TabIndex = 59
		'
		'_lblShpMC_0
		'
		Me._lblShpMC_0.BackColor = System.Drawing.Color.Red
		Me._lblShpMC_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblShpMC_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblShpMC_0.ForeColor = System.Drawing.Color.Black
		Me.lblShpMC.SetIndex(Me._lblShpMC_0, CType(0, Short))
		Me._lblShpMC_0.Location = New System.Drawing.Point(16, 80)
		Me._lblShpMC_0.Name = "_lblShpMC_0"
		Me._lblShpMC_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblShpMC_0.Size = New System.Drawing.Size(33, 25)
		Me._lblShpMC_0.TabIndex = 58
		'
		'rtfDisplay
		'
		Me.rtfDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtfDisplay.Location = New System.Drawing.Point(32, 328)
		Me.rtfDisplay.Name = "rtfDisplay"
		Me.rtfDisplay.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.rtfDisplay.Size = New System.Drawing.Size(32, 24)
		Me.rtfDisplay.TabIndex = 68
		Me.rtfDisplay.Text = ""
		Me.rtfDisplay.Visible = False
		'
		'mnsMain
		'
		Me.mnsMain.BackColor = System.Drawing.SystemColors.Control
		Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuUnit, Me.mmuSettings, Me.mmuInfo})
		Me.mnsMain.Location = New System.Drawing.Point(0, 0)
		Me.mnsMain.Name = "mnsMain"
		Me.mnsMain.Size = New System.Drawing.Size(644, 24)
		Me.mnsMain.TabIndex = 69
		Me.mnsMain.Text = "MenuStrip1"
		'
		'mmuUnit
		'
		Me.mmuUnit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuCancel})
		Me.mmuUnit.Name = "mmuUnit"
		Me.mmuUnit.Size = New System.Drawing.Size(95, 20)
		Me.mmuUnit.Text = "Le&ktion§00166§"
		'
		'mmuCancel
		'
		Me.mmuCancel.Name = "mmuCancel"
		Me.mmuCancel.Size = New System.Drawing.Size(168, 22)
		Me.mmuCancel.Text = "&Abbrechen§00167§"
		'
		'mmuSettings
		'
		Me.mmuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuOptions})
		Me.mmuSettings.Name = "mmuSettings"
		Me.mmuSettings.Size = New System.Drawing.Size(124, 20)
		Me.mmuSettings.Text = "&Einstellungen§00168§"
		'
		'mmuOptions
		'
		Me.mmuOptions.Name = "mmuOptions"
		Me.mmuOptions.Size = New System.Drawing.Size(160, 22)
		Me.mmuOptions.Text = "&Optionen§00169§"
		'
		'mmuInfo
		'
		Me.mmuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpContext, Me.mmuHelpContents, Me.mmuHelpIndex, Me.mmuSepInfoFile, Me.mmuInfoFile, Me.mmuInfoAbbrev, Me.mmuInfoMusic})
		Me.mmuInfo.Name = "mmuInfo"
		Me.mmuInfo.Size = New System.Drawing.Size(66, 20)
		Me.mmuInfo.Text = "&?§00170§"
		'
		'mmuHelpContext
		'
		Me.mmuHelpContext.Name = "mmuHelpContext"
		Me.mmuHelpContext.Size = New System.Drawing.Size(250, 22)
		Me.mmuHelpContext.Text = "Kontextbezogene &Hilfe§00171§"
		'
		'mmuHelpContents
		'
		Me.mmuHelpContents.Name = "mmuHelpContents"
		Me.mmuHelpContents.Size = New System.Drawing.Size(250, 22)
		Me.mmuHelpContents.Text = "&Inhalt§00172§"
		'
		'mmuHelpIndex
		'
		Me.mmuHelpIndex.Name = "mmuHelpIndex"
		Me.mmuHelpIndex.Size = New System.Drawing.Size(250, 22)
		Me.mmuHelpIndex.Text = "Index und &Suchen§00173§"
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
		Me.mmuInfoFile.Text = "Vokabeldatei - I&nfo§00174§"
		'
		'mmuInfoAbbrev
		'
		Me.mmuInfoAbbrev.Name = "mmuInfoAbbrev"
		Me.mmuInfoAbbrev.Size = New System.Drawing.Size(250, 22)
		Me.mmuInfoAbbrev.Text = "Vokabeldatei - &Abkürzungen§00175§"
		'
		'mmuInfoMusic
		'
		Me.mmuInfoMusic.Name = "mmuInfoMusic"
		Me.mmuInfoMusic.Size = New System.Drawing.Size(250, 22)
		Me.mmuInfoMusic.Text = "&Musikstück§00176§"
		'
		'frmConnect
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(644, 456)
		Me.ControlBox = False
		Me.Controls.Add(Me.picBox)
		Me.Controls.Add(Me.f3dInfo)
		Me.Controls.Add(Me._cmdQA_1)
		Me.Controls.Add(Me._cmdQA_2)
		Me.Controls.Add(Me._cmdQA_0)
		Me.Controls.Add(Me.f3dControls)
		Me.Controls.Add(Me._vsbText_1)
		Me.Controls.Add(Me.picAvi)
		Me.Controls.Add(Me._picText_1)
		Me.Controls.Add(Me.picConnect)
		Me.Controls.Add(Me.imgBitmap)
		Me.Controls.Add(Me._lblKeyCode_1)
		Me.Controls.Add(Me._lblShpMC_0)
		Me.Controls.Add(Me._lblShpMC_1)
		Me.Controls.Add(Me.rtfDisplay)
		Me.Controls.Add(Me.mnsMain)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(-1, 33)
		Me.MainMenuStrip = Me.mnsMain
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmConnect"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = " "
		Me.f3dInfo.ResumeLayout(False)
		Me.f3dControls.ResumeLayout(False)
		CType(Me.picBox, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picAvi, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picText_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picConnect, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imgBitmap, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdAddSent, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdQA, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblInfoCapt, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblKeyCode, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLinInfoHor, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblLinInfoVert, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblShpMC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picText, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.vsbText, System.ComponentModel.ISupportInitialize).EndInit()
		Me.mnsMain.ResumeLayout(False)
		Me.mnsMain.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
