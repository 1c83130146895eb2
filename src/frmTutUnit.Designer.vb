<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTutUnit
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        mblnInitializeDone = True
        MdiParent = gfrmFrame
        gfrmFrame.Show()
        mTxtSel = New clsTxtNum(txtSel, True, False, False, 1, 1000, 1, 10, 30, "", "", False, -1, False)
        mTxtNewVocs = New clsTxtNum(txtNewVocs, True, False, False, 0, 1000, 1, 10, 5, "", "", False, -1, False)
        mTxtRepeatVocs = New clsTxtNum(txtRepeatVocs, True, False, False, 0, 1000, 1, 10, 0, "", "", False, -1, False)
        mGraphData = New clsGraphData(gColors(clsColors.menuType.SystemHighlight))
        mChapDirs = New clsChapDirs(clsChapDirs.menuDirType.ChapDir, picChapDir, vsbChapDir)
        UIChanged(clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
        ColorsChanged(clsColors.menuResolveMode.FirstTimeStoreColors)
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCheat As System.Windows.Forms.Button
	Public WithEvents lblCalendar As System.Windows.Forms.Label
	Public WithEvents lblDone As System.Windows.Forms.Label
	Public WithEvents lblProgress As System.Windows.Forms.Label
	Public WithEvents picChapDir As System.Windows.Forms.PictureBox
	Public WithEvents vsbChapDir As System.Windows.Forms.VScrollBar
	Public WithEvents lblDoToday As System.Windows.Forms.Label
	Public WithEvents lblDoNext As System.Windows.Forms.Label
	Public WithEvents lblDoTodayCapt As System.Windows.Forms.Label
	Public WithEvents lblDoNextCapt As System.Windows.Forms.Label
	Public WithEvents f3dCalendarUsed As System.Windows.Forms.Panel
	Public WithEvents picStatus As System.Windows.Forms.PictureBox
	Public WithEvents cmdGiveUp As System.Windows.Forms.Button
	Public WithEvents cmdSkip As System.Windows.Forms.Button
	Public WithEvents cmdChangeTut As System.Windows.Forms.Button
	Public WithEvents cmdTutor As System.Windows.Forms.Button
	Public WithEvents cmdChapDir As System.Windows.Forms.Button
	Public WithEvents cmdCrit As System.Windows.Forms.Button
	Public WithEvents lblNextUnit As System.Windows.Forms.Label
    Friend WithEvents f3dTutUnit As System.Windows.Forms.Panel
    Public WithEvents cmdShowProgress As System.Windows.Forms.Button
    Public WithEvents lblSel As System.Windows.Forms.Label
    Public WithEvents lblSelUnit As System.Windows.Forms.Label
    Public WithEvents txtSel As System.Windows.Forms.TextBox
    Public WithEvents cmdTutUnitOpt As System.Windows.Forms.Button
    Public WithEvents picBox As System.Windows.Forms.PictureBox
	Public WithEvents txtNewVocs As System.Windows.Forms.TextBox
	Public WithEvents lblNewVocsUnit As System.Windows.Forms.Label
	Public WithEvents lblNewVocs As System.Windows.Forms.Label
	Friend WithEvents pnlLeitner As System.Windows.Forms.Panel
	Public WithEvents txtRepeatVocs As System.Windows.Forms.TextBox
	Public WithEvents lblRepeatVocsUnit As System.Windows.Forms.Label
	Public WithEvents lblRepeatVocs As System.Windows.Forms.Label
	Friend WithEvents pnlUnitSize As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdChangeTut = New System.Windows.Forms.Button
        Me.cmdShowProgress = New System.Windows.Forms.Button
        Me.cmdTutUnitOpt = New System.Windows.Forms.Button
        Me.cmdCheat = New System.Windows.Forms.Button
        Me.lblCalendar = New System.Windows.Forms.Label
        Me.lblDone = New System.Windows.Forms.Label
        Me.lblProgress = New System.Windows.Forms.Label
        Me.vsbChapDir = New System.Windows.Forms.VScrollBar
        Me.f3dCalendarUsed = New System.Windows.Forms.Panel
        Me.lblDoToday = New System.Windows.Forms.Label
        Me.lblDoNext = New System.Windows.Forms.Label
        Me.lblDoTodayCapt = New System.Windows.Forms.Label
        Me.lblDoNextCapt = New System.Windows.Forms.Label
        Me.picStatus = New System.Windows.Forms.PictureBox
        Me.picChapDir = New System.Windows.Forms.PictureBox
        Me.cmdGiveUp = New System.Windows.Forms.Button
        Me.cmdSkip = New System.Windows.Forms.Button
        Me.cmdTutor = New System.Windows.Forms.Button
        Me.cmdChapDir = New System.Windows.Forms.Button
        Me.cmdCrit = New System.Windows.Forms.Button
        Me.lblNextUnit = New System.Windows.Forms.Label
        Me.f3dTutUnit = New System.Windows.Forms.Panel
        Me.picBox = New System.Windows.Forms.PictureBox
        Me.pnlLeitner = New System.Windows.Forms.Panel
        Me.txtRepeatVocs = New System.Windows.Forms.TextBox
        Me.txtNewVocs = New System.Windows.Forms.TextBox
        Me.lblNewVocs = New System.Windows.Forms.Label
        Me.lblNewVocsUnit = New System.Windows.Forms.Label
        Me.lblRepeatVocsUnit = New System.Windows.Forms.Label
        Me.lblRepeatVocs = New System.Windows.Forms.Label
        Me.pnlUnitSize = New System.Windows.Forms.Panel
        Me.txtSel = New System.Windows.Forms.TextBox
        Me.lblSel = New System.Windows.Forms.Label
        Me.lblSelUnit = New System.Windows.Forms.Label
        Me.f3dCalendarUsed.SuspendLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picChapDir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dTutUnit.SuspendLayout()
        CType(Me.picBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeitner.SuspendLayout()
        Me.pnlUnitSize.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdChangeTut
        '
        Me.cmdChangeTut.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdChangeTut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeTut.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangeTut.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdChangeTut.Location = New System.Drawing.Point(352, 32)
        Me.cmdChangeTut.Name = "cmdChangeTut"
        Me.cmdChangeTut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeTut.Size = New System.Drawing.Size(160, 24)
        Me.cmdChangeTut.TabIndex = 3
        Me.cmdChangeTut.Text = "Tutor und Zeitplan ändern§03793§"
        Me.ToolTip1.SetToolTip(Me.cmdChangeTut, "Zeitplanung und Einstellungen zum Tutor ändern§03794§")
        Me.cmdChangeTut.UseVisualStyleBackColor = False
        '
        'cmdShowProgress
        '
        Me.cmdShowProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdShowProgress.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdShowProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowProgress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowProgress.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdShowProgress.Location = New System.Drawing.Point(328, 603)
        Me.cmdShowProgress.Name = "cmdShowProgress"
        Me.cmdShowProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowProgress.Size = New System.Drawing.Size(96, 24)
        Me.cmdShowProgress.TabIndex = 13
        Me.cmdShowProgress.Text = "Fortschritt ...§03795§"
        Me.ToolTip1.SetToolTip(Me.cmdShowProgress, "Fortschritt im Tutorsystem anzeigen§03796§")
        Me.cmdShowProgress.UseVisualStyleBackColor = False
        '
        'cmdTutUnitOpt
        '
        Me.cmdTutUnitOpt.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdTutUnitOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTutUnitOpt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTutUnitOpt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdTutUnitOpt.Location = New System.Drawing.Point(352, 8)
        Me.cmdTutUnitOpt.Name = "cmdTutUnitOpt"
        Me.cmdTutUnitOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTutUnitOpt.Size = New System.Drawing.Size(160, 24)
        Me.cmdTutUnitOpt.TabIndex = 2
        Me.cmdTutUnitOpt.Text = "Anzeige / Auswahl ändern§03797§"
        Me.ToolTip1.SetToolTip(Me.cmdTutUnitOpt, "Zeitplanung und Einstellungen zum Tutor ändern§03798§")
        Me.cmdTutUnitOpt.UseVisualStyleBackColor = False
        '
        'cmdCheat
        '
        Me.cmdCheat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCheat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheat.Location = New System.Drawing.Point(488, 8)
        Me.cmdCheat.Name = "cmdCheat"
        Me.cmdCheat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCheat.Size = New System.Drawing.Size(184, 25)
        Me.cmdCheat.TabIndex = 3
        Me.cmdCheat.Text = "Abfrage überspringen§03799§"
        Me.cmdCheat.UseVisualStyleBackColor = False
        Me.cmdCheat.Visible = False
        '
        'lblCalendar
        '
        Me.lblCalendar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCalendar.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblCalendar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalendar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalendar.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCalendar.Location = New System.Drawing.Point(16, 544)
        Me.lblCalendar.Name = "lblCalendar"
        Me.lblCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCalendar.Size = New System.Drawing.Size(408, 32)
        Me.lblCalendar.TabIndex = 6
        Me.lblCalendar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDone
        '
        Me.lblDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDone.BackColor = System.Drawing.SystemColors.Window
        Me.lblDone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDone.Location = New System.Drawing.Point(560, 560)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDone.Size = New System.Drawing.Size(64, 19)
        Me.lblDone.TabIndex = 15
        Me.lblDone.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProgress.AutoSize = True
        Me.lblProgress.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProgress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblProgress.Location = New System.Drawing.Point(432, 560)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProgress.Size = New System.Drawing.Size(134, 14)
        Me.lblProgress.TabIndex = 14
        Me.lblProgress.Text = "Bisher bearbeitet:§03800§"
        '
        'vsbChapDir
        '
        Me.vsbChapDir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vsbChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbChapDir.LargeChange = 1
        Me.vsbChapDir.Location = New System.Drawing.Point(624, 360)
        Me.vsbChapDir.Maximum = 1
        Me.vsbChapDir.Minimum = 1
        Me.vsbChapDir.Name = "vsbChapDir"
        Me.vsbChapDir.Size = New System.Drawing.Size(14, 152)
        Me.vsbChapDir.TabIndex = 1
        Me.vsbChapDir.TabStop = True
        Me.vsbChapDir.Value = 1
        Me.vsbChapDir.Visible = False
        '
        'f3dCalendarUsed
        '
        Me.f3dCalendarUsed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.f3dCalendarUsed.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dCalendarUsed.Controls.Add(Me.lblDoToday)
        Me.f3dCalendarUsed.Controls.Add(Me.lblDoNext)
        Me.f3dCalendarUsed.Controls.Add(Me.lblDoTodayCapt)
        Me.f3dCalendarUsed.Controls.Add(Me.lblDoNextCapt)
        Me.f3dCalendarUsed.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dCalendarUsed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dCalendarUsed.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dCalendarUsed.Location = New System.Drawing.Point(432, 584)
        Me.f3dCalendarUsed.Name = "f3dCalendarUsed"
        Me.f3dCalendarUsed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dCalendarUsed.Size = New System.Drawing.Size(200, 48)
        Me.f3dCalendarUsed.TabIndex = 13
        Me.f3dCalendarUsed.Visible = False
        '
        'lblDoToday
        '
        Me.lblDoToday.BackColor = System.Drawing.SystemColors.Window
        Me.lblDoToday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDoToday.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDoToday.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoToday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDoToday.Location = New System.Drawing.Point(128, 0)
        Me.lblDoToday.Name = "lblDoToday"
        Me.lblDoToday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDoToday.Size = New System.Drawing.Size(64, 19)
        Me.lblDoToday.TabIndex = 1
        Me.lblDoToday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDoNext
        '
        Me.lblDoNext.BackColor = System.Drawing.SystemColors.Window
        Me.lblDoNext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDoNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDoNext.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoNext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDoNext.Location = New System.Drawing.Point(128, 24)
        Me.lblDoNext.Name = "lblDoNext"
        Me.lblDoNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDoNext.Size = New System.Drawing.Size(64, 19)
        Me.lblDoNext.TabIndex = 3
        Me.lblDoNext.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDoTodayCapt
        '
        Me.lblDoTodayCapt.AutoSize = True
        Me.lblDoTodayCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblDoTodayCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDoTodayCapt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoTodayCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblDoTodayCapt.Location = New System.Drawing.Point(0, 0)
        Me.lblDoTodayCapt.Name = "lblDoTodayCapt"
        Me.lblDoTodayCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDoTodayCapt.Size = New System.Drawing.Size(116, 14)
        Me.lblDoTodayCapt.TabIndex = 0
        Me.lblDoTodayCapt.Text = "Soll für heute:§03801§"
        '
        'lblDoNextCapt
        '
        Me.lblDoNextCapt.AutoSize = True
        Me.lblDoNextCapt.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblDoNextCapt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDoNextCapt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoNextCapt.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblDoNextCapt.Location = New System.Drawing.Point(0, 24)
        Me.lblDoNextCapt.Name = "lblDoNextCapt"
        Me.lblDoNextCapt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDoNextCapt.Size = New System.Drawing.Size(153, 14)
        Me.lblDoNextCapt.TabIndex = 2
        Me.lblDoNextCapt.Text = "Soll für nächstes Mal:§03802§"
        '
        'picStatus
        '
        Me.picStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picStatus.BackColor = System.Drawing.SystemColors.Window
        Me.picStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picStatus.Location = New System.Drawing.Point(16, 516)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStatus.Size = New System.Drawing.Size(608, 25)
        Me.picStatus.TabIndex = 17
        Me.picStatus.TabStop = False
        Me.picStatus.Visible = False
        '
        'picChapDir
        '
        Me.picChapDir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picChapDir.BackColor = System.Drawing.SystemColors.Window
        Me.picChapDir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.picChapDir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picChapDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picChapDir.Location = New System.Drawing.Point(16, 360)
        Me.picChapDir.Name = "picChapDir"
        Me.picChapDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picChapDir.Size = New System.Drawing.Size(608, 152)
        Me.picChapDir.TabIndex = 6
        Me.picChapDir.TabStop = False
        Me.picChapDir.Visible = False
        '
        'cmdGiveUp
        '
        Me.cmdGiveUp.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdGiveUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGiveUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGiveUp.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdGiveUp.Location = New System.Drawing.Point(512, 32)
        Me.cmdGiveUp.Name = "cmdGiveUp"
        Me.cmdGiveUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGiveUp.Size = New System.Drawing.Size(120, 24)
        Me.cmdGiveUp.TabIndex = 5
        Me.cmdGiveUp.Text = "Tut&orium aufgeben§03803§"
        Me.cmdGiveUp.UseVisualStyleBackColor = False
        '
        'cmdSkip
        '
        Me.cmdSkip.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdSkip.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSkip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSkip.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdSkip.Location = New System.Drawing.Point(512, 8)
        Me.cmdSkip.Name = "cmdSkip"
        Me.cmdSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSkip.Size = New System.Drawing.Size(120, 24)
        Me.cmdSkip.TabIndex = 4
        Me.cmdSkip.Text = "Lektion &überspringen§03804§"
        Me.cmdSkip.UseVisualStyleBackColor = False
        '
        'cmdTutor
        '
        Me.cmdTutor.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdTutor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTutor.FlatAppearance.BorderSize = 0
        Me.cmdTutor.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTutor.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdTutor.Location = New System.Drawing.Point(16, 8)
        Me.cmdTutor.Name = "cmdTutor"
        Me.cmdTutor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTutor.Size = New System.Drawing.Size(96, 28)
        Me.cmdTutor.TabIndex = 0
        Me.cmdTutor.Text = "Tutor§03805§"
        Me.cmdTutor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTutor.UseVisualStyleBackColor = False
        '
        'cmdChapDir
        '
        Me.cmdChapDir.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChapDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChapDir.FlatAppearance.BorderSize = 0
        Me.cmdChapDir.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChapDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChapDir.Location = New System.Drawing.Point(108, 8)
        Me.cmdChapDir.Name = "cmdChapDir"
        Me.cmdChapDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChapDir.Size = New System.Drawing.Size(176, 28)
        Me.cmdChapDir.TabIndex = 1
        Me.cmdChapDir.Text = "Kapitelauswahl§03806§"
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
        Me.cmdCrit.TabIndex = 2
        Me.cmdCrit.Text = "Datenbankauswahl§03807§"
        Me.cmdCrit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCrit.UseVisualStyleBackColor = False
        '
        'lblNextUnit
        '
        Me.lblNextUnit.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblNextUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNextUnit.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblNextUnit.Location = New System.Drawing.Point(16, 20)
        Me.lblNextUnit.Name = "lblNextUnit"
        Me.lblNextUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNextUnit.Size = New System.Drawing.Size(264, 29)
        Me.lblNextUnit.TabIndex = 0
        Me.lblNextUnit.Text = "Tutoriums-Lektion§03808§"
        '
        'f3dTutUnit
        '
        Me.f3dTutUnit.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dTutUnit.Controls.Add(Me.lblDone)
        Me.f3dTutUnit.Controls.Add(Me.picBox)
        Me.f3dTutUnit.Controls.Add(Me.cmdTutUnitOpt)
        Me.f3dTutUnit.Controls.Add(Me.cmdGiveUp)
        Me.f3dTutUnit.Controls.Add(Me.cmdSkip)
        Me.f3dTutUnit.Controls.Add(Me.cmdChangeTut)
        Me.f3dTutUnit.Controls.Add(Me.cmdShowProgress)
        Me.f3dTutUnit.Controls.Add(Me.lblNextUnit)
        Me.f3dTutUnit.Controls.Add(Me.lblCalendar)
        Me.f3dTutUnit.Controls.Add(Me.f3dCalendarUsed)
        Me.f3dTutUnit.Controls.Add(Me.picChapDir)
        Me.f3dTutUnit.Controls.Add(Me.lblProgress)
        Me.f3dTutUnit.Controls.Add(Me.vsbChapDir)
        Me.f3dTutUnit.Controls.Add(Me.picStatus)
        Me.f3dTutUnit.Controls.Add(Me.pnlLeitner)
        Me.f3dTutUnit.Controls.Add(Me.pnlUnitSize)
        Me.f3dTutUnit.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.f3dTutUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dTutUnit.Location = New System.Drawing.Point(16, 32)
        Me.f3dTutUnit.Name = "f3dTutUnit"
        Me.f3dTutUnit.Size = New System.Drawing.Size(649, 632)
        Me.f3dTutUnit.TabIndex = 4
        '
        'picBox
        '
        Me.picBox.BackColor = System.Drawing.SystemColors.Highlight
        Me.picBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBox.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.picBox.Location = New System.Drawing.Point(16, 64)
        Me.picBox.Name = "picBox"
        Me.picBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBox.Size = New System.Drawing.Size(616, 288)
        Me.picBox.TabIndex = 28
        Me.picBox.TabStop = False
        Me.picBox.Visible = False
        '
        'pnlLeitner
        '
        Me.pnlLeitner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlLeitner.Controls.Add(Me.txtRepeatVocs)
        Me.pnlLeitner.Controls.Add(Me.txtNewVocs)
        Me.pnlLeitner.Controls.Add(Me.lblNewVocs)
        Me.pnlLeitner.Controls.Add(Me.lblNewVocsUnit)
        Me.pnlLeitner.Controls.Add(Me.lblRepeatVocsUnit)
        Me.pnlLeitner.Controls.Add(Me.lblRepeatVocs)
        Me.pnlLeitner.Location = New System.Drawing.Point(8, 576)
        Me.pnlLeitner.Name = "pnlLeitner"
        Me.pnlLeitner.Size = New System.Drawing.Size(296, 56)
        Me.pnlLeitner.TabIndex = 32
        '
        'txtRepeatVocs
        '
        Me.txtRepeatVocs.AcceptsReturn = True
        Me.txtRepeatVocs.BackColor = System.Drawing.SystemColors.Window
        Me.txtRepeatVocs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRepeatVocs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRepeatVocs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRepeatVocs.Location = New System.Drawing.Point(176, 29)
        Me.txtRepeatVocs.Margin = New System.Windows.Forms.Padding(0)
        Me.txtRepeatVocs.MaxLength = 0
        Me.txtRepeatVocs.Name = "txtRepeatVocs"
        Me.txtRepeatVocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRepeatVocs.Size = New System.Drawing.Size(40, 22)
        Me.txtRepeatVocs.TabIndex = 30
        Me.txtRepeatVocs.Text = "0"
        Me.txtRepeatVocs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewVocs
        '
        Me.txtNewVocs.AcceptsReturn = True
        Me.txtNewVocs.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewVocs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewVocs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewVocs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewVocs.Location = New System.Drawing.Point(176, 5)
        Me.txtNewVocs.Margin = New System.Windows.Forms.Padding(0)
        Me.txtNewVocs.MaxLength = 0
        Me.txtNewVocs.Name = "txtNewVocs"
        Me.txtNewVocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewVocs.Size = New System.Drawing.Size(40, 22)
        Me.txtNewVocs.TabIndex = 8
        Me.txtNewVocs.Text = "0"
        Me.txtNewVocs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNewVocs
        '
        Me.lblNewVocs.AutoSize = True
        Me.lblNewVocs.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblNewVocs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewVocs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewVocs.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblNewVocs.Location = New System.Drawing.Point(8, 8)
        Me.lblNewVocs.Name = "lblNewVocs"
        Me.lblNewVocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewVocs.Size = New System.Drawing.Size(176, 14)
        Me.lblNewVocs.TabIndex = 7
        Me.lblNewVocs.Text = "Neuaufnahme vom Vorrat:§03809§"
        '
        'lblNewVocsUnit
        '
        Me.lblNewVocsUnit.AutoSize = True
        Me.lblNewVocsUnit.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblNewVocsUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewVocsUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewVocsUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblNewVocsUnit.Location = New System.Drawing.Point(224, 8)
        Me.lblNewVocsUnit.Name = "lblNewVocsUnit"
        Me.lblNewVocsUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewVocsUnit.Size = New System.Drawing.Size(94, 14)
        Me.lblNewVocsUnit.TabIndex = 9
        Me.lblNewVocsUnit.Text = "Vokabeln§03810§"
        '
        'lblRepeatVocsUnit
        '
        Me.lblRepeatVocsUnit.AutoSize = True
        Me.lblRepeatVocsUnit.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblRepeatVocsUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRepeatVocsUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRepeatVocsUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblRepeatVocsUnit.Location = New System.Drawing.Point(224, 32)
        Me.lblRepeatVocsUnit.Name = "lblRepeatVocsUnit"
        Me.lblRepeatVocsUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRepeatVocsUnit.Size = New System.Drawing.Size(94, 14)
        Me.lblRepeatVocsUnit.TabIndex = 31
        Me.lblRepeatVocsUnit.Text = "Vokabeln§03811§"
        '
        'lblRepeatVocs
        '
        Me.lblRepeatVocs.AutoSize = True
        Me.lblRepeatVocs.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblRepeatVocs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRepeatVocs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRepeatVocs.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblRepeatVocs.Location = New System.Drawing.Point(8, 32)
        Me.lblRepeatVocs.Name = "lblRepeatVocs"
        Me.lblRepeatVocs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRepeatVocs.Size = New System.Drawing.Size(118, 14)
        Me.lblRepeatVocs.TabIndex = 29
        Me.lblRepeatVocs.Text = "Wiederholung:§03812§"
        '
        'pnlUnitSize
        '
        Me.pnlUnitSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlUnitSize.Controls.Add(Me.txtSel)
        Me.pnlUnitSize.Controls.Add(Me.lblSel)
        Me.pnlUnitSize.Controls.Add(Me.lblSelUnit)
        Me.pnlUnitSize.Location = New System.Drawing.Point(8, 600)
        Me.pnlUnitSize.Name = "pnlUnitSize"
        Me.pnlUnitSize.Size = New System.Drawing.Size(328, 32)
        Me.pnlUnitSize.TabIndex = 33
        '
        'txtSel
        '
        Me.txtSel.AcceptsReturn = True
        Me.txtSel.BackColor = System.Drawing.SystemColors.Window
        Me.txtSel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSel.Location = New System.Drawing.Point(200, 5)
        Me.txtSel.Margin = New System.Windows.Forms.Padding(0)
        Me.txtSel.MaxLength = 0
        Me.txtSel.Name = "txtSel"
        Me.txtSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSel.Size = New System.Drawing.Size(40, 22)
        Me.txtSel.TabIndex = 11
        Me.txtSel.Text = "25"
        Me.txtSel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSel
        '
        Me.lblSel.AutoSize = True
        Me.lblSel.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSel.Location = New System.Drawing.Point(8, 8)
        Me.lblSel.Name = "lblSel"
        Me.lblSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSel.Size = New System.Drawing.Size(218, 14)
        Me.lblSel.TabIndex = 10
        Me.lblSel.Text = "Auswahl für die Tutoriums-Lektion:§03813§"
        '
        'lblSelUnit
        '
        Me.lblSelUnit.AutoSize = True
        Me.lblSelUnit.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblSelUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblSelUnit.Location = New System.Drawing.Point(248, 8)
        Me.lblSelUnit.Name = "lblSelUnit"
        Me.lblSelUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelUnit.Size = New System.Drawing.Size(94, 14)
        Me.lblSelUnit.TabIndex = 12
        Me.lblSelUnit.Text = "Vokabeln§03814§"
        '
        'frmTutUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(681, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.f3dTutUnit)
        Me.Controls.Add(Me.cmdTutor)
        Me.Controls.Add(Me.cmdChapDir)
        Me.Controls.Add(Me.cmdCheat)
        Me.Controls.Add(Me.cmdCrit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-4, -4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTutUnit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Tutor§06515§"
        Me.f3dCalendarUsed.ResumeLayout(False)
        Me.f3dCalendarUsed.PerformLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picChapDir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dTutUnit.ResumeLayout(False)
        Me.f3dTutUnit.PerformLayout()
        CType(Me.picBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeitner.ResumeLayout(False)
        Me.pnlLeitner.PerformLayout()
        Me.pnlUnitSize.ResumeLayout(False)
        Me.pnlUnitSize.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
