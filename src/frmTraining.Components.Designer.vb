Partial Class frmTraining
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form-Designer generierter Code "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTraining))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSuperPauseResume = New System.Windows.Forms.Button
        Me.cmdSuperRight = New System.Windows.Forms.Button
        Me.cmdSuperWrong = New System.Windows.Forms.Button
        Me.cmdSuperLearned = New System.Windows.Forms.Button
        Me.cmdReplay = New System.Windows.Forms.Button
        Me.imlRecReplay = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdRecord = New System.Windows.Forms.Button
        Me._cmdAddSent_3 = New System.Windows.Forms.Button
        Me.imlInfoSent = New System.Windows.Forms.ImageList(Me.components)
        Me._cmdAddSent_1 = New System.Windows.Forms.Button
        Me._cmdAddInfo_3 = New System.Windows.Forms.Button
        Me._cmdAddInfo_1 = New System.Windows.Forms.Button
        Me._cmdAddSent_0 = New System.Windows.Forms.Button
        Me._cmdAddSent_2 = New System.Windows.Forms.Button
        Me._cmdAddInfo_0 = New System.Windows.Forms.Button
        Me._cmdAddInfo_2 = New System.Windows.Forms.Button
        Me.lblAnswerLines = New System.Windows.Forms.Label
        Me.picBox = New System.Windows.Forms.PictureBox
        Me._picText_4 = New System.Windows.Forms.PictureBox
        Me.f3dControls = New System.Windows.Forms.Panel
        Me.cmdSolve2 = New System.Windows.Forms.Button
        Me.cmdSolve = New System.Windows.Forms.Button
        Me.cmdRight2 = New System.Windows.Forms.Button
        Me.cmdRight = New System.Windows.Forms.Button
        Me.cmdWrong = New System.Windows.Forms.Button
        Me.cmdWrong2 = New System.Windows.Forms.Button
        Me.cmdLearned = New System.Windows.Forms.Button
        Me.cmdLearned2 = New System.Windows.Forms.Button
        Me.picDrag = New System.Windows.Forms.PictureBox
        Me._vsbText_3 = New System.Windows.Forms.VScrollBar
        Me._picText_3 = New System.Windows.Forms.PictureBox
        Me.picAvi = New System.Windows.Forms.PictureBox
        Me.f3dInfo = New System.Windows.Forms.Panel
        Me.cmdExamEval = New System.Windows.Forms.Button
        Me._lblImgInfoCapt_5 = New System.Windows.Forms.Label
        Me.imlInfoCapt = New System.Windows.Forms.ImageList(Me.components)
        Me._lblImgInfoCapt_4 = New System.Windows.Forms.Label
        Me._lblImgInfoCapt_3 = New System.Windows.Forms.Label
        Me._lblImgInfoCapt_2 = New System.Windows.Forms.Label
        Me._lblImgInfoCapt_0 = New System.Windows.Forms.Label
        Me._lblLinInfoVert_5 = New System.Windows.Forms.Label
        Me._lblLinInfoVert_4 = New System.Windows.Forms.Label
        Me._lblLinInfoVert_3 = New System.Windows.Forms.Label
        Me._lblLinInfoVert_2 = New System.Windows.Forms.Label
        Me._lblLinInfoVert_1 = New System.Windows.Forms.Label
        Me._lblLinInfoVert_0 = New System.Windows.Forms.Label
        Me._lblLinInfoHor_5 = New System.Windows.Forms.Label
        Me._lblLinInfoHor_4 = New System.Windows.Forms.Label
        Me._lblLinInfoHor_3 = New System.Windows.Forms.Label
        Me._lblLinInfoHor_2 = New System.Windows.Forms.Label
        Me._lblLinInfoHor_1 = New System.Windows.Forms.Label
        Me._lblLinInfoHor_0 = New System.Windows.Forms.Label
        Me._lblInfoCapt_5 = New System.Windows.Forms.Label
        Me._lblInfoCapt_4 = New System.Windows.Forms.Label
        Me._lblInfoCapt_3 = New System.Windows.Forms.Label
        Me._lblInfoCapt_2 = New System.Windows.Forms.Label
        Me._lblInfoCapt_0 = New System.Windows.Forms.Label
        Me._lblInfoCapt_1 = New System.Windows.Forms.Label
        Me._lblInfo_5 = New System.Windows.Forms.Label
        Me._lblInfo_0 = New System.Windows.Forms.Label
        Me._lblInfo_4 = New System.Windows.Forms.Label
        Me._lblInfo_2 = New System.Windows.Forms.Label
        Me._lblInfo_1 = New System.Windows.Forms.Label
        Me._lblInfo_3 = New System.Windows.Forms.Label
        Me.lblShpInfo = New System.Windows.Forms.Label
        Me._lblImgInfoCapt_1 = New System.Windows.Forms.Label
        Me._vsbText_1 = New System.Windows.Forms.VScrollBar
        Me._vsbText_0 = New System.Windows.Forms.VScrollBar
        Me._picText_0 = New System.Windows.Forms.PictureBox
        Me.picSpecialChar = New System.Windows.Forms.PictureBox
        Me._picText_1 = New System.Windows.Forms.PictureBox
        Me.tmrExam = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSuper = New System.Windows.Forms.Timer(Me.components)
        Me.imgBitmap = New System.Windows.Forms.PictureBox
        Me.cmdAddInfo = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdAddSent = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblInfo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblInfoCapt = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLinInfoHor = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLinInfoVert = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mnuFontMap = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.mnuStyle = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.picText = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.vsbText = New Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray(Me.components)
        Me.rtfInput = New System.Windows.Forms.RichTextBox
        Me.rtfDisplay = New System.Windows.Forms.RichTextBox
        Me.mnsMain = New System.Windows.Forms.MenuStrip
        Me.mmuUnit = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSelStyle = New System.Windows.Forms.ToolStripMenuItem
        Me._mmuStyle_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuTut = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuTutRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpContext = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepInfoFile = New System.Windows.Forms.ToolStripSeparator
        Me.mmuInfoFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfoAbbrev = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfoMusic = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepFontMap = New System.Windows.Forms.ToolStripSeparator
        Me._mmuFontMap_1 = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.picBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dControls.SuspendLayout()
        CType(Me.picDrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dInfo.SuspendLayout()
        CType(Me._picText_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpecialChar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAddSent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInfoCapt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLinInfoHor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLinInfoVert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFontMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSuperPauseResume
        '
        Me.cmdSuperPauseResume.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSuperPauseResume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSuperPauseResume.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuperPauseResume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSuperPauseResume.Location = New System.Drawing.Point(424, 448)
        Me.cmdSuperPauseResume.Name = "cmdSuperPauseResume"
        Me.cmdSuperPauseResume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSuperPauseResume.Size = New System.Drawing.Size(73, 33)
        Me.cmdSuperPauseResume.TabIndex = 65
        Me.cmdSuperPauseResume.TabStop = False
        Me.cmdSuperPauseResume.Text = "Anhalten§03477§"
        Me.ToolTip1.SetToolTip(Me.cmdSuperPauseResume, "Mit dieser Schaltfläche können Sie den automatischen Ablauf des Superlearnings bei" & _
                    " Bedarf anhalten / fortsetzen§03478§")
        Me.cmdSuperPauseResume.UseVisualStyleBackColor = False
        Me.cmdSuperPauseResume.Visible = False
        '
        'cmdSuperRight
        '
        Me.cmdSuperRight.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSuperRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSuperRight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuperRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSuperRight.Location = New System.Drawing.Point(352, 448)
        Me.cmdSuperRight.Name = "cmdSuperRight"
        Me.cmdSuperRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSuperRight.Size = New System.Drawing.Size(73, 33)
        Me.cmdSuperRight.TabIndex = 50
        Me.cmdSuperRight.TabStop = False
        Me.cmdSuperRight.Text = "&Vor§03479§"
        Me.ToolTip1.SetToolTip(Me.cmdSuperRight, "Vokabel weitersetzen (Normalfall)§03480§")
        Me.cmdSuperRight.UseVisualStyleBackColor = False
        Me.cmdSuperRight.Visible = False
        '
        'cmdSuperWrong
        '
        Me.cmdSuperWrong.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSuperWrong.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSuperWrong.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuperWrong.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSuperWrong.Location = New System.Drawing.Point(280, 448)
        Me.cmdSuperWrong.Name = "cmdSuperWrong"
        Me.cmdSuperWrong.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSuperWrong.Size = New System.Drawing.Size(73, 33)
        Me.cmdSuperWrong.TabIndex = 49
        Me.cmdSuperWrong.TabStop = False
        Me.cmdSuperWrong.Text = "&Zurück§03481§"
        Me.ToolTip1.SetToolTip(Me.cmdSuperWrong, "Vokabel zurücksetzen§03482§")
        Me.cmdSuperWrong.UseVisualStyleBackColor = False
        Me.cmdSuperWrong.Visible = False
        '
        'cmdSuperLearned
        '
        Me.cmdSuperLearned.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSuperLearned.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSuperLearned.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuperLearned.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSuperLearned.Location = New System.Drawing.Point(208, 448)
        Me.cmdSuperLearned.Name = "cmdSuperLearned"
        Me.cmdSuperLearned.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSuperLearned.Size = New System.Drawing.Size(73, 33)
        Me.cmdSuperLearned.TabIndex = 48
        Me.cmdSuperLearned.TabStop = False
        Me.cmdSuperLearned.Text = "&Trainiert§03483§"
        Me.ToolTip1.SetToolTip(Me.cmdSuperLearned, "Vokabel in dieser Lektion nicht mehr anzeigen§03484§")
        Me.cmdSuperLearned.UseVisualStyleBackColor = False
        Me.cmdSuperLearned.Visible = False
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
        Me.cmdReplay.TabIndex = 26
        Me.cmdReplay.TabStop = False
        Me.cmdReplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdReplay, "Eigene Aufnahme abspielen§03485§")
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
        Me.cmdRecord.TabIndex = 25
        Me.cmdRecord.TabStop = False
        Me.cmdRecord.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdRecord, "Aufnahme starten§03486§")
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
        Me._cmdAddSent_3.TabIndex = 20
        Me._cmdAddSent_3.TabStop = False
        Me._cmdAddSent_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_3, "Alle Sätze§03487§")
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
        Me._cmdAddSent_1.TabIndex = 18
        Me._cmdAddSent_1.TabStop = False
        Me._cmdAddSent_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_1, "Nächster Satz§03488§")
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
        Me._cmdAddInfo_3.TabIndex = 19
        Me._cmdAddInfo_3.TabStop = False
        Me._cmdAddInfo_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_3, "Alle Lernhilfen§03489§")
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
        Me._cmdAddInfo_1.TabIndex = 17
        Me._cmdAddInfo_1.TabStop = False
        Me._cmdAddInfo_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_1, "Nächste Lernhilfe§03490§")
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
        Me._cmdAddSent_0.TabIndex = 14
        Me._cmdAddSent_0.TabStop = False
        Me._cmdAddSent_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_0, "Nächster Satz§03491§")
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
        Me._cmdAddSent_2.TabIndex = 16
        Me._cmdAddSent_2.TabStop = False
        Me._cmdAddSent_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_2, "Alle Sätze§03492§")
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
        Me._cmdAddInfo_0.TabIndex = 13
        Me._cmdAddInfo_0.TabStop = False
        Me._cmdAddInfo_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_0, "Nächste Lernhilfe§03493§")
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
        Me._cmdAddInfo_2.TabIndex = 15
        Me._cmdAddInfo_2.TabStop = False
        Me._cmdAddInfo_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_2, "Alle Lernhilfen§03494§")
        Me._cmdAddInfo_2.UseVisualStyleBackColor = False
        '
        'lblAnswerLines
        '
        Me.lblAnswerLines.BackColor = System.Drawing.SystemColors.Control
        Me.lblAnswerLines.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnswerLines.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnswerLines.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAnswerLines.Location = New System.Drawing.Point(8, 280)
        Me.lblAnswerLines.Name = "lblAnswerLines"
        Me.lblAnswerLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnswerLines.Size = New System.Drawing.Size(24, 17)
        Me.lblAnswerLines.TabIndex = 51
        Me.lblAnswerLines.Text = "(2)"
        Me.ToolTip1.SetToolTip(Me.lblAnswerLines, "Anzahl der gesuchten Begriffe§03495§")
        Me.lblAnswerLines.Visible = False
        '
        'picBox
        '
        Me.picBox.BackColor = System.Drawing.SystemColors.Window
        Me.picBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBox.Location = New System.Drawing.Point(8, 312)
        Me.picBox.Name = "picBox"
        Me.picBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBox.Size = New System.Drawing.Size(173, 129)
        Me.picBox.TabIndex = 7
        Me.picBox.TabStop = False
        '
        '_picText_4
        '
        Me._picText_4.BackColor = System.Drawing.SystemColors.Window
        Me._picText_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picText_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_4, CType(4, Short))
        Me._picText_4.Location = New System.Drawing.Point(8, 216)
        Me._picText_4.Name = "_picText_4"
        Me._picText_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_4.Size = New System.Drawing.Size(617, 49)
        Me._picText_4.TabIndex = 4
        Me._picText_4.TabStop = False
        '
        'f3dControls
        '
        Me.f3dControls.BackColor = System.Drawing.SystemColors.Control
        Me.f3dControls.Controls.Add(Me.cmdReplay)
        Me.f3dControls.Controls.Add(Me.cmdSolve2)
        Me.f3dControls.Controls.Add(Me.cmdSolve)
        Me.f3dControls.Controls.Add(Me.cmdRecord)
        Me.f3dControls.Controls.Add(Me.cmdRight2)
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
        Me.f3dControls.Location = New System.Drawing.Point(232, 320)
        Me.f3dControls.Name = "f3dControls"
        Me.f3dControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dControls.Size = New System.Drawing.Size(173, 129)
        Me.f3dControls.TabIndex = 8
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
        Me.cmdSolve2.TabIndex = 21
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
        Me.cmdSolve.TabIndex = 9
        Me.cmdSolve.TabStop = False
        Me.cmdSolve.Text = "&Lösung§03496§"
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
        Me.cmdRight2.TabIndex = 22
        Me.cmdRight2.TabStop = False
        Me.cmdRight2.UseVisualStyleBackColor = False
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
        Me.cmdRight.TabIndex = 10
        Me.cmdRight.TabStop = False
        Me.cmdRight.Text = "&Richtig§03497§"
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
        Me.cmdWrong.TabIndex = 11
        Me.cmdWrong.TabStop = False
        Me.cmdWrong.Text = "&Falsch§03498§"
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
        Me.cmdWrong2.TabIndex = 23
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
        Me.cmdLearned.TabIndex = 12
        Me.cmdLearned.TabStop = False
        Me.cmdLearned.Text = "&Trainiert§03499§"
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
        Me.cmdLearned2.TabIndex = 24
        Me.cmdLearned2.TabStop = False
        Me.cmdLearned2.UseVisualStyleBackColor = False
        '
        'picDrag
        '
        Me.picDrag.BackColor = System.Drawing.SystemColors.Window
        Me.picDrag.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDrag.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDrag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picDrag.Location = New System.Drawing.Point(8, 320)
        Me.picDrag.Name = "picDrag"
        Me.picDrag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDrag.Size = New System.Drawing.Size(145, 17)
        Me.picDrag.TabIndex = 34
        Me.picDrag.TabStop = False
        Me.picDrag.Visible = False
        '
        '_vsbText_3
        '
        Me._vsbText_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_3, CType(3, Short))
        Me._vsbText_3.LargeChange = 1
        Me._vsbText_3.Location = New System.Drawing.Point(612, 216)
        Me._vsbText_3.Maximum = 32767
        Me._vsbText_3.Name = "_vsbText_3"
        Me._vsbText_3.Size = New System.Drawing.Size(13, 49)
        Me._vsbText_3.TabIndex = 31
        Me._vsbText_3.Visible = False
        '
        '_picText_3
        '
        Me._picText_3.BackColor = System.Drawing.SystemColors.Window
        Me._picText_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picText_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_3, CType(3, Short))
        Me._picText_3.Location = New System.Drawing.Point(8, 216)
        Me._picText_3.Name = "_picText_3"
        Me._picText_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_3.Size = New System.Drawing.Size(617, 49)
        Me._picText_3.TabIndex = 32
        Me._picText_3.TabStop = False
        '
        'picAvi
        '
        Me.picAvi.BackColor = System.Drawing.SystemColors.Control
        Me.picAvi.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAvi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAvi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picAvi.Location = New System.Drawing.Point(40, 344)
        Me.picAvi.Name = "picAvi"
        Me.picAvi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAvi.Size = New System.Drawing.Size(25, 25)
        Me.picAvi.TabIndex = 29
        Me.picAvi.TabStop = False
        Me.picAvi.Visible = False
        '
        'f3dInfo
        '
        Me.f3dInfo.BackColor = System.Drawing.SystemColors.Control
        Me.f3dInfo.Controls.Add(Me.cmdExamEval)
        Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_5)
        Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_4)
        Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_3)
        Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_2)
        Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_0)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_5)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_4)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_3)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_2)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_1)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoVert_0)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_5)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_4)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_3)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_2)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_1)
        Me.f3dInfo.Controls.Add(Me._lblLinInfoHor_0)
        Me.f3dInfo.Controls.Add(Me._lblInfoCapt_5)
        Me.f3dInfo.Controls.Add(Me._lblInfoCapt_4)
        Me.f3dInfo.Controls.Add(Me._lblInfoCapt_3)
        Me.f3dInfo.Controls.Add(Me._lblInfoCapt_2)
        Me.f3dInfo.Controls.Add(Me._lblInfoCapt_0)
        Me.f3dInfo.Controls.Add(Me._lblInfoCapt_1)
        Me.f3dInfo.Controls.Add(Me._lblInfo_5)
        Me.f3dInfo.Controls.Add(Me._lblInfo_0)
        Me.f3dInfo.Controls.Add(Me._lblInfo_4)
        Me.f3dInfo.Controls.Add(Me._lblInfo_2)
        Me.f3dInfo.Controls.Add(Me._lblInfo_1)
        Me.f3dInfo.Controls.Add(Me._lblInfo_3)
        Me.f3dInfo.Controls.Add(Me.lblShpInfo)
        Me.f3dInfo.Controls.Add(Me._lblImgInfoCapt_1)
        Me.f3dInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dInfo.Location = New System.Drawing.Point(424, 320)
        Me.f3dInfo.Name = "f3dInfo"
        Me.f3dInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dInfo.Size = New System.Drawing.Size(97, 129)
        Me.f3dInfo.TabIndex = 27
        Me.f3dInfo.Visible = False
        '
        'cmdExamEval
        '
        Me.cmdExamEval.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExamEval.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExamEval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExamEval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExamEval.Location = New System.Drawing.Point(8, 104)
        Me.cmdExamEval.Name = "cmdExamEval"
        Me.cmdExamEval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExamEval.Size = New System.Drawing.Size(81, 25)
        Me.cmdExamEval.TabIndex = 40
        Me.cmdExamEval.TabStop = False
        Me.cmdExamEval.Text = "Auswerten§03500§"
        Me.cmdExamEval.UseVisualStyleBackColor = False
        Me.cmdExamEval.Visible = False
        '
        '_lblImgInfoCapt_5
        '
        Me._lblImgInfoCapt_5.ImageList = Me.imlInfoCapt
        Me._lblImgInfoCapt_5.Location = New System.Drawing.Point(8, 99)
        Me._lblImgInfoCapt_5.Name = "_lblImgInfoCapt_5"
        Me._lblImgInfoCapt_5.Size = New System.Drawing.Size(16, 20)
        Me._lblImgInfoCapt_5.TabIndex = 75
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
        Me._lblImgInfoCapt_4.TabIndex = 74
        '
        '_lblImgInfoCapt_3
        '
        Me._lblImgInfoCapt_3.ImageList = Me.imlInfoCapt
        Me._lblImgInfoCapt_3.Location = New System.Drawing.Point(8, 51)
        Me._lblImgInfoCapt_3.Name = "_lblImgInfoCapt_3"
        Me._lblImgInfoCapt_3.Size = New System.Drawing.Size(16, 20)
        Me._lblImgInfoCapt_3.TabIndex = 73
        '
        '_lblImgInfoCapt_2
        '
        Me._lblImgInfoCapt_2.ImageList = Me.imlInfoCapt
        Me._lblImgInfoCapt_2.Location = New System.Drawing.Point(8, 27)
        Me._lblImgInfoCapt_2.Name = "_lblImgInfoCapt_2"
        Me._lblImgInfoCapt_2.Size = New System.Drawing.Size(16, 20)
        Me._lblImgInfoCapt_2.TabIndex = 72
        '
        '_lblImgInfoCapt_0
        '
        Me._lblImgInfoCapt_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblImgInfoCapt_0.ImageKey = "(none)"
        Me._lblImgInfoCapt_0.ImageList = Me.imlInfoCapt
        Me._lblImgInfoCapt_0.Location = New System.Drawing.Point(8, 0)
        Me._lblImgInfoCapt_0.Name = "_lblImgInfoCapt_0"
        Me._lblImgInfoCapt_0.Size = New System.Drawing.Size(16, 20)
        Me._lblImgInfoCapt_0.TabIndex = 70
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
        Me._lblLinInfoVert_5.TabIndex = 63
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
        Me._lblLinInfoVert_4.TabIndex = 62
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
        Me._lblLinInfoVert_3.TabIndex = 61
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
        Me._lblLinInfoVert_2.TabIndex = 60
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
        Me._lblLinInfoVert_1.TabIndex = 59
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
        Me._lblLinInfoVert_0.TabIndex = 58
        Me._lblLinInfoVert_0.Visible = False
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
        Me._lblLinInfoHor_5.TabIndex = 57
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
        Me._lblLinInfoHor_4.TabIndex = 56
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
        Me._lblLinInfoHor_3.TabIndex = 55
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
        Me._lblLinInfoHor_2.TabIndex = 54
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
        Me._lblLinInfoHor_1.TabIndex = 53
        Me._lblLinInfoHor_1.Visible = False
        '
        '_lblLinInfoHor_0
        '
        Me._lblLinInfoHor_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblLinInfoHor_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinInfoHor_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinInfoHor_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLinInfoHor.SetIndex(Me._lblLinInfoHor_0, CType(0, Short))
        Me._lblLinInfoHor_0.Location = New System.Drawing.Point(8, 0)
        Me._lblLinInfoHor_0.Name = "_lblLinInfoHor_0"
        Me._lblLinInfoHor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinInfoHor_0.Size = New System.Drawing.Size(80, 1)
        Me._lblLinInfoHor_0.TabIndex = 52
        Me._lblLinInfoHor_0.Visible = False
        '
        '_lblInfoCapt_5
        '
        Me._lblInfoCapt_5.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfoCapt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfoCapt_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfoCapt_5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_5, CType(5, Short))
        Me._lblInfoCapt_5.Location = New System.Drawing.Point(8, 104)
        Me._lblInfoCapt_5.Name = "_lblInfoCapt_5"
        Me._lblInfoCapt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfoCapt_5.Size = New System.Drawing.Size(97, 17)
        Me._lblInfoCapt_5.TabIndex = 47
        Me._lblInfoCapt_5.Visible = False
        '
        '_lblInfoCapt_4
        '
        Me._lblInfoCapt_4.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfoCapt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfoCapt_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfoCapt_4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_4, CType(4, Short))
        Me._lblInfoCapt_4.Location = New System.Drawing.Point(8, 80)
        Me._lblInfoCapt_4.Name = "_lblInfoCapt_4"
        Me._lblInfoCapt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfoCapt_4.Size = New System.Drawing.Size(97, 17)
        Me._lblInfoCapt_4.TabIndex = 46
        Me._lblInfoCapt_4.Visible = False
        '
        '_lblInfoCapt_3
        '
        Me._lblInfoCapt_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfoCapt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfoCapt_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfoCapt_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_3, CType(3, Short))
        Me._lblInfoCapt_3.Location = New System.Drawing.Point(8, 56)
        Me._lblInfoCapt_3.Name = "_lblInfoCapt_3"
        Me._lblInfoCapt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfoCapt_3.Size = New System.Drawing.Size(97, 17)
        Me._lblInfoCapt_3.TabIndex = 45
        Me._lblInfoCapt_3.Visible = False
        '
        '_lblInfoCapt_2
        '
        Me._lblInfoCapt_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfoCapt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfoCapt_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfoCapt_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_2, CType(2, Short))
        Me._lblInfoCapt_2.Location = New System.Drawing.Point(8, 32)
        Me._lblInfoCapt_2.Name = "_lblInfoCapt_2"
        Me._lblInfoCapt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfoCapt_2.Size = New System.Drawing.Size(97, 17)
        Me._lblInfoCapt_2.TabIndex = 44
        Me._lblInfoCapt_2.Visible = False
        '
        '_lblInfoCapt_0
        '
        Me._lblInfoCapt_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfoCapt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfoCapt_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfoCapt_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_0, CType(0, Short))
        Me._lblInfoCapt_0.Location = New System.Drawing.Point(8, 0)
        Me._lblInfoCapt_0.Name = "_lblInfoCapt_0"
        Me._lblInfoCapt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfoCapt_0.Size = New System.Drawing.Size(97, 17)
        Me._lblInfoCapt_0.TabIndex = 43
        Me._lblInfoCapt_0.Visible = False
        '
        '_lblInfoCapt_1
        '
        Me._lblInfoCapt_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfoCapt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfoCapt_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfoCapt_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfoCapt.SetIndex(Me._lblInfoCapt_1, CType(1, Short))
        Me._lblInfoCapt_1.Location = New System.Drawing.Point(8, 8)
        Me._lblInfoCapt_1.Name = "_lblInfoCapt_1"
        Me._lblInfoCapt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfoCapt_1.Size = New System.Drawing.Size(97, 17)
        Me._lblInfoCapt_1.TabIndex = 42
        Me._lblInfoCapt_1.Visible = False
        '
        '_lblInfo_5
        '
        Me._lblInfo_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_5, CType(5, Short))
        Me._lblInfo_5.Location = New System.Drawing.Point(24, 104)
        Me._lblInfo_5.Name = "_lblInfo_5"
        Me._lblInfo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_5.Size = New System.Drawing.Size(61, 17)
        Me._lblInfo_5.TabIndex = 41
        Me._lblInfo_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblInfo_0
        '
        Me._lblInfo_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        '_lblInfo_4
        '
        Me._lblInfo_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_4, CType(4, Short))
        Me._lblInfo_4.Location = New System.Drawing.Point(24, 80)
        Me._lblInfo_4.Name = "_lblInfo_4"
        Me._lblInfo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_4.Size = New System.Drawing.Size(61, 17)
        Me._lblInfo_4.TabIndex = 38
        Me._lblInfo_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblInfo_2
        '
        Me._lblInfo_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_2, CType(2, Short))
        Me._lblInfo_2.Location = New System.Drawing.Point(24, 32)
        Me._lblInfo_2.Name = "_lblInfo_2"
        Me._lblInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_2.Size = New System.Drawing.Size(61, 17)
        Me._lblInfo_2.TabIndex = 37
        Me._lblInfo_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblInfo_1
        '
        Me._lblInfo_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_1, CType(1, Short))
        Me._lblInfo_1.Location = New System.Drawing.Point(24, 8)
        Me._lblInfo_1.Name = "_lblInfo_1"
        Me._lblInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_1.Size = New System.Drawing.Size(61, 17)
        Me._lblInfo_1.TabIndex = 36
        Me._lblInfo_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblInfo_3
        '
        Me._lblInfo_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblInfo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.SetIndex(Me._lblInfo_3, CType(3, Short))
        Me._lblInfo_3.Location = New System.Drawing.Point(24, 56)
        Me._lblInfo_3.Name = "_lblInfo_3"
        Me._lblInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_3.Size = New System.Drawing.Size(61, 17)
        Me._lblInfo_3.TabIndex = 35
        Me._lblInfo_3.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.lblShpInfo.TabIndex = 64
        '
        '_lblImgInfoCapt_1
        '
        Me._lblImgInfoCapt_1.ImageList = Me.imlInfoCapt
        Me._lblImgInfoCapt_1.Location = New System.Drawing.Point(8, 3)
        Me._lblImgInfoCapt_1.Name = "_lblImgInfoCapt_1"
        Me._lblImgInfoCapt_1.Size = New System.Drawing.Size(16, 20)
        Me._lblImgInfoCapt_1.TabIndex = 71
        '
        '_vsbText_1
        '
        Me._vsbText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_1, CType(1, Short))
        Me._vsbText_1.LargeChange = 1
        Me._vsbText_1.Location = New System.Drawing.Point(612, 32)
        Me._vsbText_1.Maximum = 32767
        Me._vsbText_1.Name = "_vsbText_1"
        Me._vsbText_1.Size = New System.Drawing.Size(13, 177)
        Me._vsbText_1.TabIndex = 3
        Me._vsbText_1.Visible = False
        '
        '_vsbText_0
        '
        Me._vsbText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_0, CType(0, Short))
        Me._vsbText_0.LargeChange = 1
        Me._vsbText_0.Location = New System.Drawing.Point(300, 32)
        Me._vsbText_0.Maximum = 32767
        Me._vsbText_0.Name = "_vsbText_0"
        Me._vsbText_0.Size = New System.Drawing.Size(13, 177)
        Me._vsbText_0.TabIndex = 1
        Me._vsbText_0.Visible = False
        '
        '_picText_0
        '
        Me._picText_0.BackColor = System.Drawing.SystemColors.Window
        Me._picText_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_0, CType(0, Short))
        Me._picText_0.Location = New System.Drawing.Point(8, 32)
        Me._picText_0.Name = "_picText_0"
        Me._picText_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_0.Size = New System.Drawing.Size(305, 177)
        Me._picText_0.TabIndex = 0
        Me._picText_0.TabStop = False
        '
        'picSpecialChar
        '
        Me.picSpecialChar.BackColor = System.Drawing.SystemColors.Window
        Me.picSpecialChar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSpecialChar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSpecialChar.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSpecialChar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSpecialChar.Location = New System.Drawing.Point(512, 272)
        Me.picSpecialChar.Name = "picSpecialChar"
        Me.picSpecialChar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSpecialChar.Size = New System.Drawing.Size(113, 25)
        Me.picSpecialChar.TabIndex = 6
        Me.picSpecialChar.TabStop = False
        '
        '_picText_1
        '
        Me._picText_1.BackColor = System.Drawing.SystemColors.Window
        Me._picText_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_1, CType(1, Short))
        Me._picText_1.Location = New System.Drawing.Point(320, 32)
        Me._picText_1.Name = "_picText_1"
        Me._picText_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_1.Size = New System.Drawing.Size(305, 177)
        Me._picText_1.TabIndex = 2
        Me._picText_1.TabStop = False
        '
        'imgBitmap
        '
        Me.imgBitmap.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBitmap.Location = New System.Drawing.Point(72, 344)
        Me.imgBitmap.Name = "imgBitmap"
        Me.imgBitmap.Size = New System.Drawing.Size(20, 22)
        Me.imgBitmap.TabIndex = 66
        Me.imgBitmap.TabStop = False
        Me.imgBitmap.Visible = False
        '
        'rtfInput
        '
        Me.rtfInput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfInput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfInput.HideSelection = False
        Me.rtfInput.Location = New System.Drawing.Point(36, 272)
        Me.rtfInput.Multiline = False
        Me.rtfInput.Name = "rtfInput"
        Me.rtfInput.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfInput.Size = New System.Drawing.Size(469, 25)
        Me.rtfInput.TabIndex = 5
        Me.rtfInput.Text = ""
        '
        'rtfDisplay
        '
        Me.rtfDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfDisplay.Location = New System.Drawing.Point(16, 328)
        Me.rtfDisplay.Name = "rtfDisplay"
        Me.rtfDisplay.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtfDisplay.Size = New System.Drawing.Size(32, 24)
        Me.rtfDisplay.TabIndex = 67
        Me.rtfDisplay.Text = ""
        Me.rtfDisplay.Visible = False
        '
        'mnsMain
        '
        Me.mnsMain.BackColor = System.Drawing.SystemColors.Control
        Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuUnit, Me.mmuSettings, Me.mmuSelStyle, Me.mmuTut, Me.mmuInfo})
        Me.mnsMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.mnsMain.Location = New System.Drawing.Point(0, 0)
        Me.mnsMain.Name = "mnsMain"
        Me.mnsMain.Size = New System.Drawing.Size(644, 24)
        Me.mnsMain.TabIndex = 68
        Me.mnsMain.Text = "MenuStrip1"
        '
        'mmuUnit
        '
        Me.mmuUnit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuCancel})
        Me.mmuUnit.Name = "mmuUnit"
        Me.mmuUnit.Size = New System.Drawing.Size(95, 20)
        Me.mmuUnit.Text = "Le&ktion§03501§"
        '
        'mmuCancel
        '
        Me.mmuCancel.Name = "mmuCancel"
        Me.mmuCancel.Size = New System.Drawing.Size(168, 22)
        Me.mmuCancel.Text = "&Abbrechen§03502§"
        '
        'mmuSettings
        '
        Me.mmuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuOptions})
        Me.mmuSettings.Name = "mmuSettings"
        Me.mmuSettings.Size = New System.Drawing.Size(124, 20)
        Me.mmuSettings.Text = "&Einstellungen§03503§"
        '
        'mmuOptions
        '
        Me.mmuOptions.Name = "mmuOptions"
        Me.mmuOptions.Size = New System.Drawing.Size(160, 22)
        Me.mmuOptions.Text = "&Optionen§03504§"
        '
        'mmuSelStyle
        '
        Me.mmuSelStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mmuStyle_0})
        Me.mmuSelStyle.Name = "mmuSelStyle"
        Me.mmuSelStyle.Size = New System.Drawing.Size(105, 20)
        Me.mmuSelStyle.Text = "&Schriftstil§03505§"
        '
        '_mmuStyle_0
        '
        Me._mmuStyle_0.Name = "_mmuStyle_0"
        Me._mmuStyle_0.Size = New System.Drawing.Size(180, 22)
        Me._mmuStyle_0.Text = "&0 = Standard§03506§"
        '
        'mmuTut
        '
        Me.mmuTut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuTutRemove})
        Me.mmuTut.Name = "mmuTut"
        Me.mmuTut.Size = New System.Drawing.Size(103, 20)
        Me.mmuTut.Text = "&Tutorium§03507§"
        Me.mmuTut.Visible = False
        '
        'mmuTutRemove
        '
        Me.mmuTutRemove.Name = "mmuTutRemove"
        Me.mmuTutRemove.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mmuTutRemove.Size = New System.Drawing.Size(317, 22)
        Me.mmuTutRemove.Text = "Vokabel aus Tutorium st&reichen§03508§"
        '
        'mmuInfo
        '
        Me.mmuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpContext, Me.mmuHelpContents, Me.mmuHelpIndex, Me.mmuSepInfoFile, Me.mmuInfoFile, Me.mmuInfoAbbrev, Me.mmuInfoMusic, Me.mmuSepFontMap, Me._mmuFontMap_1})
        Me.mmuInfo.Name = "mmuInfo"
        Me.mmuInfo.Size = New System.Drawing.Size(66, 20)
        Me.mmuInfo.Text = "&?§03509§"
        '
        'mmuHelpContext
        '
        Me.mmuHelpContext.Name = "mmuHelpContext"
        Me.mmuHelpContext.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mmuHelpContext.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContext.Text = "Kontextbezogene &Hilfe§03510§"
        '
        'mmuHelpContents
        '
        Me.mmuHelpContents.Name = "mmuHelpContents"
        Me.mmuHelpContents.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContents.Text = "&Inhalt§03511§"
        '
        'mmuHelpIndex
        '
        Me.mmuHelpIndex.Name = "mmuHelpIndex"
        Me.mmuHelpIndex.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpIndex.Text = "Index und &Suchen§03512§"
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
        Me.mmuInfoFile.Text = "Vokabeldatei - I&nfo§03513§"
        '
        'mmuInfoAbbrev
        '
        Me.mmuInfoAbbrev.Name = "mmuInfoAbbrev"
        Me.mmuInfoAbbrev.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoAbbrev.Text = "Vokabeldatei - &Abkürzungen§03514§"
        '
        'mmuInfoMusic
        '
        Me.mmuInfoMusic.Name = "mmuInfoMusic"
        Me.mmuInfoMusic.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoMusic.Text = "&Musikstück§03515§"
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
        'frmTraining
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(644, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.rtfInput)
        Me.Controls.Add(Me.cmdSuperPauseResume)
        Me.Controls.Add(Me.cmdSuperRight)
        Me.Controls.Add(Me.cmdSuperWrong)
        Me.Controls.Add(Me.cmdSuperLearned)
        Me.Controls.Add(Me.picBox)
        Me.Controls.Add(Me._picText_4)
        Me.Controls.Add(Me.f3dControls)
        Me.Controls.Add(Me.picDrag)
        Me.Controls.Add(Me._vsbText_3)
        Me.Controls.Add(Me._picText_3)
        Me.Controls.Add(Me.picAvi)
        Me.Controls.Add(Me.f3dInfo)
        Me.Controls.Add(Me._vsbText_1)
        Me.Controls.Add(Me._vsbText_0)
        Me.Controls.Add(Me._picText_0)
        Me.Controls.Add(Me.picSpecialChar)
        Me.Controls.Add(Me._picText_1)
        Me.Controls.Add(Me.lblAnswerLines)
        Me.Controls.Add(Me.imgBitmap)
        Me.Controls.Add(Me.rtfDisplay)
        Me.Controls.Add(Me.mnsMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 40)
        Me.MainMenuStrip = Me.mnsMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTraining"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = " "
        CType(Me.picBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dControls.ResumeLayout(False)
        CType(Me.picDrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dInfo.ResumeLayout(False)
        CType(Me._picText_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpecialChar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAddSent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInfoCapt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLinInfoHor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLinInfoVert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFontMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnsMain.ResumeLayout(False)
        Me.mnsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
