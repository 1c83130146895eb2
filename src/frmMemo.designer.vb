<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemo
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdAddSent_3 = New System.Windows.Forms.Button
        Me.imlInfoSent = New System.Windows.Forms.ImageList(Me.components)
        Me._cmdAddSent_1 = New System.Windows.Forms.Button
        Me._cmdAddSent_0 = New System.Windows.Forms.Button
        Me._cmdAddSent_2 = New System.Windows.Forms.Button
        Me._cmdAddInfo_3 = New System.Windows.Forms.Button
        Me._cmdAddInfo_1 = New System.Windows.Forms.Button
        Me._cmdAddInfo_0 = New System.Windows.Forms.Button
        Me._cmdAddInfo_2 = New System.Windows.Forms.Button
        Me.f3dPlayer = New System.Windows.Forms.Panel
        Me._cmdPlayer_0 = New System.Windows.Forms.Button
        Me._cmdExit_0 = New System.Windows.Forms.Button
        Me.lblPointsGiven = New System.Windows.Forms.Label
        Me.lblPairs = New System.Windows.Forms.Label
        Me._lblName_0 = New System.Windows.Forms.Label
        Me._lblFoundText_0 = New System.Windows.Forms.Label
        Me._lblPointsText_0 = New System.Windows.Forms.Label
        Me._lblFound_0 = New System.Windows.Forms.Label
        Me._lblPoints_0 = New System.Windows.Forms.Label
        Me.picCard = New System.Windows.Forms.PictureBox
        Me._vsbText_0 = New System.Windows.Forms.VScrollBar
        Me._picText_0 = New System.Windows.Forms.PictureBox
        Me._vsbText_1 = New System.Windows.Forms.VScrollBar
        Me._picText_1 = New System.Windows.Forms.PictureBox
        Me.cmdAddInfo = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdAddSent = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdExit = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdPlayer = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblFound = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblFoundText = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblPoints = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblPointsText = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mnuTextSize = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me.picText = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.vsbText = New Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray(Me.components)
        Me.mnsMain = New System.Windows.Forms.MenuStrip
        Me.mmuUnit = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuText = New System.Windows.Forms.ToolStripMenuItem
        Me._mmuTextSize_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mmuTextSize_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mmuTextSize_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mmuTextSize_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mmuTextSize_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuCards = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuCardsHatch = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuCardsWmf = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpContext = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuHelpIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuSepInfoFile = New System.Windows.Forms.ToolStripSeparator
        Me.mmuInfoFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfoAbbrev = New System.Windows.Forms.ToolStripMenuItem
        Me.mmuInfoMusic = New System.Windows.Forms.ToolStripMenuItem
        Me.f3dPlayer.SuspendLayout()
        CType(Me.picCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picText_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAddSent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFoundText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPointsText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuTextSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnsMain.SuspendLayout()
        Me.SuspendLayout()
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
        Me._cmdAddSent_3.Location = New System.Drawing.Point(72, 32)
        Me._cmdAddSent_3.Name = "_cmdAddSent_3"
        Me._cmdAddSent_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddSent_3.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddSent_3.TabIndex = 22
        Me._cmdAddSent_3.TabStop = False
        Me._cmdAddSent_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_3, "Alle Sätze§02315§")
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
        Me._cmdAddSent_1.Location = New System.Drawing.Point(48, 32)
        Me._cmdAddSent_1.Name = "_cmdAddSent_1"
        Me._cmdAddSent_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddSent_1.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddSent_1.TabIndex = 20
        Me._cmdAddSent_1.TabStop = False
        Me._cmdAddSent_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_1, "Nächster Satz§02316§")
        Me._cmdAddSent_1.UseVisualStyleBackColor = False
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
        Me._cmdAddSent_0.Location = New System.Drawing.Point(24, 32)
        Me._cmdAddSent_0.Name = "_cmdAddSent_0"
        Me._cmdAddSent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddSent_0.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddSent_0.TabIndex = 16
        Me._cmdAddSent_0.TabStop = False
        Me._cmdAddSent_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_0, "Nächster Satz§02317§")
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
        Me._cmdAddSent_2.Location = New System.Drawing.Point(0, 32)
        Me._cmdAddSent_2.Name = "_cmdAddSent_2"
        Me._cmdAddSent_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddSent_2.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddSent_2.TabIndex = 18
        Me._cmdAddSent_2.TabStop = False
        Me._cmdAddSent_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddSent_2, "Alle Sätze§02318§")
        Me._cmdAddSent_2.UseVisualStyleBackColor = False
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
        Me._cmdAddInfo_3.Location = New System.Drawing.Point(72, 8)
        Me._cmdAddInfo_3.Name = "_cmdAddInfo_3"
        Me._cmdAddInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddInfo_3.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddInfo_3.TabIndex = 21
        Me._cmdAddInfo_3.TabStop = False
        Me._cmdAddInfo_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_3, "Alle Lernhilfen§02319§")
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
        Me._cmdAddInfo_1.Location = New System.Drawing.Point(48, 8)
        Me._cmdAddInfo_1.Name = "_cmdAddInfo_1"
        Me._cmdAddInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddInfo_1.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddInfo_1.TabIndex = 19
        Me._cmdAddInfo_1.TabStop = False
        Me._cmdAddInfo_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_1, "Nächste Lernhilfe§02320§")
        Me._cmdAddInfo_1.UseVisualStyleBackColor = False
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
        Me._cmdAddInfo_0.Location = New System.Drawing.Point(24, 8)
        Me._cmdAddInfo_0.Name = "_cmdAddInfo_0"
        Me._cmdAddInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddInfo_0.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddInfo_0.TabIndex = 15
        Me._cmdAddInfo_0.TabStop = False
        Me._cmdAddInfo_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_0, "Nächste Lernhilfe§02321§")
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
        Me._cmdAddInfo_2.Location = New System.Drawing.Point(0, 8)
        Me._cmdAddInfo_2.Name = "_cmdAddInfo_2"
        Me._cmdAddInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAddInfo_2.Size = New System.Drawing.Size(25, 25)
        Me._cmdAddInfo_2.TabIndex = 17
        Me._cmdAddInfo_2.TabStop = False
        Me._cmdAddInfo_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me._cmdAddInfo_2, "Alle Lernhilfen§02322§")
        Me._cmdAddInfo_2.UseVisualStyleBackColor = False
        '
        'f3dPlayer
        '
        Me.f3dPlayer.BackColor = System.Drawing.SystemColors.Control
        Me.f3dPlayer.Controls.Add(Me._cmdAddSent_3)
        Me.f3dPlayer.Controls.Add(Me._cmdAddSent_1)
        Me.f3dPlayer.Controls.Add(Me._cmdAddSent_0)
        Me.f3dPlayer.Controls.Add(Me._cmdAddSent_2)
        Me.f3dPlayer.Controls.Add(Me._cmdAddInfo_3)
        Me.f3dPlayer.Controls.Add(Me._cmdAddInfo_1)
        Me.f3dPlayer.Controls.Add(Me._cmdAddInfo_0)
        Me.f3dPlayer.Controls.Add(Me._cmdAddInfo_2)
        Me.f3dPlayer.Controls.Add(Me._cmdPlayer_0)
        Me.f3dPlayer.Controls.Add(Me._cmdExit_0)
        Me.f3dPlayer.Controls.Add(Me.lblPointsGiven)
        Me.f3dPlayer.Controls.Add(Me.lblPairs)
        Me.f3dPlayer.Controls.Add(Me._lblName_0)
        Me.f3dPlayer.Controls.Add(Me._lblFoundText_0)
        Me.f3dPlayer.Controls.Add(Me._lblPointsText_0)
        Me.f3dPlayer.Controls.Add(Me._lblFound_0)
        Me.f3dPlayer.Controls.Add(Me._lblPoints_0)
        Me.f3dPlayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dPlayer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dPlayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.f3dPlayer.Location = New System.Drawing.Point(8, 32)
        Me.f3dPlayer.Name = "f3dPlayer"
        Me.f3dPlayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dPlayer.Size = New System.Drawing.Size(107, 484)
        Me.f3dPlayer.TabIndex = 28
        '
        '_cmdPlayer_0
        '
        Me._cmdPlayer_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdPlayer_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdPlayer_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdPlayer_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlayer.SetIndex(Me._cmdPlayer_0, CType(0, Short))
        Me._cmdPlayer_0.Location = New System.Drawing.Point(0, 152)
        Me._cmdPlayer_0.Name = "_cmdPlayer_0"
        Me._cmdPlayer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdPlayer_0.Size = New System.Drawing.Size(105, 29)
        Me._cmdPlayer_0.TabIndex = 14
        Me._cmdPlayer_0.Text = "Spieler &1§02323§"
        Me._cmdPlayer_0.UseVisualStyleBackColor = False
        Me._cmdPlayer_0.Visible = False
        '
        '_cmdExit_0
        '
        Me._cmdExit_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdExit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdExit_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdExit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.SetIndex(Me._cmdExit_0, CType(0, Short))
        Me._cmdExit_0.Location = New System.Drawing.Point(80, 128)
        Me._cmdExit_0.Name = "_cmdExit_0"
        Me._cmdExit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdExit_0.Size = New System.Drawing.Size(25, 17)
        Me._cmdExit_0.TabIndex = 13
        Me._cmdExit_0.Text = "E&xit§02324§"
        Me._cmdExit_0.UseVisualStyleBackColor = False
        Me._cmdExit_0.Visible = False
        '
        'lblPointsGiven
        '
        Me.lblPointsGiven.BackColor = System.Drawing.SystemColors.Window
        Me.lblPointsGiven.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPointsGiven.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsGiven.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPointsGiven.Location = New System.Drawing.Point(0, 88)
        Me.lblPointsGiven.Name = "lblPointsGiven"
        Me.lblPointsGiven.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPointsGiven.Size = New System.Drawing.Size(100, 20)
        Me.lblPointsGiven.TabIndex = 29
        Me.lblPointsGiven.Text = "10 Punkte§02325§"
        Me.lblPointsGiven.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPointsGiven.Visible = False
        '
        'lblPairs
        '
        Me.lblPairs.BackColor = System.Drawing.SystemColors.Control
        Me.lblPairs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPairs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPairs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPairs.Location = New System.Drawing.Point(0, 68)
        Me.lblPairs.Name = "lblPairs"
        Me.lblPairs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPairs.Size = New System.Drawing.Size(105, 25)
        Me.lblPairs.TabIndex = 35
        Me.lblPairs.Text = "Noch 12 Kartenpaare§02326§"
        '
        '_lblName_0
        '
        Me._lblName_0.AutoSize = True
        Me._lblName_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblName_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblName_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblName_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.SetIndex(Me._lblName_0, CType(0, Short))
        Me._lblName_0.Location = New System.Drawing.Point(0, 128)
        Me._lblName_0.Name = "_lblName_0"
        Me._lblName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblName_0.Size = New System.Drawing.Size(118, 16)
        Me._lblName_0.TabIndex = 34
        Me._lblName_0.Text = "Spieler 1:§02327§"
        '
        '_lblFoundText_0
        '
        Me._lblFoundText_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFoundText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFoundText_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFoundText_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFoundText.SetIndex(Me._lblFoundText_0, CType(0, Short))
        Me._lblFoundText_0.Location = New System.Drawing.Point(8, 152)
        Me._lblFoundText_0.Name = "_lblFoundText_0"
        Me._lblFoundText_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFoundText_0.Size = New System.Drawing.Size(73, 17)
        Me._lblFoundText_0.TabIndex = 33
        Me._lblFoundText_0.Text = "Kartenpaare:§02328§"
        '
        '_lblPointsText_0
        '
        Me._lblPointsText_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPointsText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPointsText_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPointsText_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPointsText.SetIndex(Me._lblPointsText_0, CType(0, Short))
        Me._lblPointsText_0.Location = New System.Drawing.Point(8, 172)
        Me._lblPointsText_0.Name = "_lblPointsText_0"
        Me._lblPointsText_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPointsText_0.Size = New System.Drawing.Size(73, 17)
        Me._lblPointsText_0.TabIndex = 32
        Me._lblPointsText_0.Text = "Punktzahl:§02329§"
        '
        '_lblFound_0
        '
        Me._lblFound_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFound_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFound_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFound_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFound.SetIndex(Me._lblFound_0, CType(0, Short))
        Me._lblFound_0.Location = New System.Drawing.Point(80, 152)
        Me._lblFound_0.Name = "_lblFound_0"
        Me._lblFound_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFound_0.Size = New System.Drawing.Size(25, 17)
        Me._lblFound_0.TabIndex = 31
        Me._lblFound_0.Text = "0"
        Me._lblFound_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblPoints_0
        '
        Me._lblPoints_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPoints_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPoints_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPoints_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPoints.SetIndex(Me._lblPoints_0, CType(0, Short))
        Me._lblPoints_0.Location = New System.Drawing.Point(80, 172)
        Me._lblPoints_0.Name = "_lblPoints_0"
        Me._lblPoints_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPoints_0.Size = New System.Drawing.Size(25, 17)
        Me._lblPoints_0.TabIndex = 30
        Me._lblPoints_0.Text = "0"
        Me._lblPoints_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picCard
        '
        Me.picCard.BackColor = System.Drawing.SystemColors.Control
        Me.picCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCard.Location = New System.Drawing.Point(120, 104)
        Me.picCard.Name = "picCard"
        Me.picCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCard.Size = New System.Drawing.Size(65, 65)
        Me.picCard.TabIndex = 36
        Me.picCard.TabStop = False
        '
        '_vsbText_0
        '
        Me._vsbText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_0, CType(0, Short))
        Me._vsbText_0.LargeChange = 1
        Me._vsbText_0.Location = New System.Drawing.Point(403, 32)
        Me._vsbText_0.Maximum = 32767
        Me._vsbText_0.Name = "_vsbText_0"
        Me._vsbText_0.Size = New System.Drawing.Size(13, 65)
        Me._vsbText_0.TabIndex = 24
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
        Me._picText_0.Location = New System.Drawing.Point(120, 32)
        Me._picText_0.Name = "_picText_0"
        Me._picText_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_0.Size = New System.Drawing.Size(296, 65)
        Me._picText_0.TabIndex = 23
        Me._picText_0.TabStop = False
        Me._picText_0.Visible = False
        '
        '_vsbText_1
        '
        Me._vsbText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbText.SetIndex(Me._vsbText_1, CType(1, Short))
        Me._vsbText_1.LargeChange = 1
        Me._vsbText_1.Location = New System.Drawing.Point(707, 32)
        Me._vsbText_1.Maximum = 32767
        Me._vsbText_1.Name = "_vsbText_1"
        Me._vsbText_1.Size = New System.Drawing.Size(13, 65)
        Me._vsbText_1.TabIndex = 26
        Me._vsbText_1.Visible = False
        '
        '_picText_1
        '
        Me._picText_1.BackColor = System.Drawing.SystemColors.Window
        Me._picText_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picText_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picText_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picText.SetIndex(Me._picText_1, CType(1, Short))
        Me._picText_1.Location = New System.Drawing.Point(424, 32)
        Me._picText_1.Name = "_picText_1"
        Me._picText_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picText_1.Size = New System.Drawing.Size(296, 65)
        Me._picText_1.TabIndex = 25
        Me._picText_1.TabStop = False
        Me._picText_1.Visible = False
        '
        'mnsMain
        '
        Me.mnsMain.BackColor = System.Drawing.SystemColors.Control
        Me.mnsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuUnit, Me.mmuSettings, Me.mmuText, Me.mmuCards, Me.mmuInfo})
        Me.mnsMain.Location = New System.Drawing.Point(0, 0)
        Me.mnsMain.Name = "mnsMain"
        Me.mnsMain.Size = New System.Drawing.Size(734, 24)
        Me.mnsMain.TabIndex = 37
        Me.mnsMain.Text = "MenuStrip1"
        '
        'mmuUnit
        '
        Me.mmuUnit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuCancel})
        Me.mmuUnit.Name = "mmuUnit"
        Me.mmuUnit.Size = New System.Drawing.Size(95, 20)
        Me.mmuUnit.Text = "Le&ktion§02330§"
        '
        'mmuCancel
        '
        Me.mmuCancel.Name = "mmuCancel"
        Me.mmuCancel.Size = New System.Drawing.Size(168, 22)
        Me.mmuCancel.Text = "&Abbrechen§02331§"
        '
        'mmuSettings
        '
        Me.mmuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuOptions})
        Me.mmuSettings.Name = "mmuSettings"
        Me.mmuSettings.Size = New System.Drawing.Size(124, 20)
        Me.mmuSettings.Text = "Einstellungen§02332§"
        '
        'mmuOptions
        '
        Me.mmuOptions.Name = "mmuOptions"
        Me.mmuOptions.Size = New System.Drawing.Size(160, 22)
        Me.mmuOptions.Text = "&Optionen§02333§"
        '
        'mmuText
        '
        Me.mmuText.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mmuTextSize_0, Me._mmuTextSize_1, Me._mmuTextSize_2, Me._mmuTextSize_3, Me._mmuTextSize_4})
        Me.mmuText.Name = "mmuText"
        Me.mmuText.Size = New System.Drawing.Size(111, 20)
        Me.mmuText.Text = "&Textfelder§02334§"
        '
        '_mmuTextSize_0
        '
        Me._mmuTextSize_0.Name = "_mmuTextSize_0"
        Me._mmuTextSize_0.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_0.Text = "&Ausblenden§02335§"
        '
        '_mmuTextSize_1
        '
        Me._mmuTextSize_1.Name = "_mmuTextSize_1"
        Me._mmuTextSize_1.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_1.Text = "&10% des Bildschirms§02336§"
        '
        '_mmuTextSize_2
        '
        Me._mmuTextSize_2.Checked = True
        Me._mmuTextSize_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._mmuTextSize_2.Name = "_mmuTextSize_2"
        Me._mmuTextSize_2.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_2.Text = "1&5% des Bildschirms§02337§"
        '
        '_mmuTextSize_3
        '
        Me._mmuTextSize_3.Name = "_mmuTextSize_3"
        Me._mmuTextSize_3.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_3.Text = "&25% des Bildschirms§02338§"
        '
        '_mmuTextSize_4
        '
        Me._mmuTextSize_4.Name = "_mmuTextSize_4"
        Me._mmuTextSize_4.Size = New System.Drawing.Size(213, 22)
        Me._mmuTextSize_4.Text = "&40% des Bildschirms§02339§"
        '
        'mmuCards
        '
        Me.mmuCards.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuCardsHatch, Me.mmuCardsWmf})
        Me.mmuCards.Name = "mmuCards"
        Me.mmuCards.Size = New System.Drawing.Size(93, 20)
        Me.mmuCards.Text = "Ka&rten§02340§"
        '
        'mmuCardsHatch
        '
        Me.mmuCardsHatch.Checked = True
        Me.mmuCardsHatch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mmuCardsHatch.Name = "mmuCardsHatch"
        Me.mmuCardsHatch.Size = New System.Drawing.Size(167, 22)
        Me.mmuCardsHatch.Text = "&Schraffiert§02341§"
        '
        'mmuCardsWmf
        '
        Me.mmuCardsWmf.Name = "mmuCardsWmf"
        Me.mmuCardsWmf.Size = New System.Drawing.Size(167, 22)
        Me.mmuCardsWmf.Text = "&Bilder ...§02342§"
        '
        'mmuInfo
        '
        Me.mmuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpContext, Me.mmuHelpContents, Me.mmuHelpIndex, Me.mmuSepInfoFile, Me.mmuInfoFile, Me.mmuInfoAbbrev, Me.mmuInfoMusic})
        Me.mmuInfo.Name = "mmuInfo"
        Me.mmuInfo.Size = New System.Drawing.Size(66, 20)
        Me.mmuInfo.Text = "&?§02343§"
        '
        'mmuHelpContext
        '
        Me.mmuHelpContext.Name = "mmuHelpContext"
        Me.mmuHelpContext.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContext.Text = "Kontextbezogene &Hilfe§02344§"
        '
        'mmuHelpContents
        '
        Me.mmuHelpContents.Name = "mmuHelpContents"
        Me.mmuHelpContents.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpContents.Text = "&Inhalt§02345§"
        '
        'mmuHelpIndex
        '
        Me.mmuHelpIndex.Name = "mmuHelpIndex"
        Me.mmuHelpIndex.Size = New System.Drawing.Size(250, 22)
        Me.mmuHelpIndex.Text = "Index und &Suchen§02346§"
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
        Me.mmuInfoFile.Text = "Vokabeldatei - I&nfo§02347§"
        '
        'mmuInfoAbbrev
        '
        Me.mmuInfoAbbrev.Name = "mmuInfoAbbrev"
        Me.mmuInfoAbbrev.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoAbbrev.Text = "Vokabeldatei - &Abkürzungen§02348§"
        '
        'mmuInfoMusic
        '
        Me.mmuInfoMusic.Name = "mmuInfoMusic"
        Me.mmuInfoMusic.Size = New System.Drawing.Size(250, 22)
        Me.mmuInfoMusic.Text = "&Musikstück§02349§"
        '
        'frmMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(734, 558)
        Me.ControlBox = False
        Me.Controls.Add(Me.f3dPlayer)
        Me.Controls.Add(Me.picCard)
        Me.Controls.Add(Me._vsbText_0)
        Me.Controls.Add(Me._picText_0)
        Me.Controls.Add(Me._vsbText_1)
        Me.Controls.Add(Me._picText_1)
        Me.Controls.Add(Me.mnsMain)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-4, 15)
        Me.MainMenuStrip = Me.mnsMain
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Memo§02350§"
        Me.f3dPlayer.ResumeLayout(False)
        Me.f3dPlayer.PerformLayout()
        CType(Me.picCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picText_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAddSent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFoundText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPointsText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuTextSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnsMain.ResumeLayout(False)
        Me.mnsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _cmdAddSent_3 As System.Windows.Forms.Button
    Public WithEvents _cmdAddSent_1 As System.Windows.Forms.Button
    Public WithEvents _cmdAddSent_0 As System.Windows.Forms.Button
    Public WithEvents _cmdAddSent_2 As System.Windows.Forms.Button
    Public WithEvents _cmdAddInfo_3 As System.Windows.Forms.Button
    Public WithEvents _cmdAddInfo_1 As System.Windows.Forms.Button
    Public WithEvents _cmdAddInfo_0 As System.Windows.Forms.Button
    Public WithEvents _cmdAddInfo_2 As System.Windows.Forms.Button
    Public WithEvents _cmdPlayer_0 As System.Windows.Forms.Button
    Public WithEvents _cmdExit_0 As System.Windows.Forms.Button
    Public WithEvents lblPointsGiven As System.Windows.Forms.Label
    Public WithEvents lblPairs As System.Windows.Forms.Label
    Public WithEvents _lblName_0 As System.Windows.Forms.Label
    Public WithEvents _lblFoundText_0 As System.Windows.Forms.Label
    Public WithEvents _lblPointsText_0 As System.Windows.Forms.Label
    Public WithEvents _lblFound_0 As System.Windows.Forms.Label
    Public WithEvents _lblPoints_0 As System.Windows.Forms.Label
    Public WithEvents f3dPlayer As System.Windows.Forms.Panel
    Public WithEvents picCard As System.Windows.Forms.PictureBox
    Public WithEvents _vsbText_0 As System.Windows.Forms.VScrollBar
    Public WithEvents _picText_0 As System.Windows.Forms.PictureBox
    Public WithEvents _vsbText_1 As System.Windows.Forms.VScrollBar
    Public WithEvents _picText_1 As System.Windows.Forms.PictureBox
    Public WithEvents cmdAddInfo As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdAddSent As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdExit As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdPlayer As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblFound As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblFoundText As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblName As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblPoints As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblPointsText As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents mnuTextSize As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
    Public WithEvents picText As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents vsbText As Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray
    Friend WithEvents mnsMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mmuUnit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mmuTextSize_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mmuTextSize_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mmuTextSize_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mmuTextSize_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mmuTextSize_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuCardsHatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuCardsWmf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imlInfoSent As System.Windows.Forms.ImageList
End Class
