<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintCard
#Region "Windows Form-Designer"
    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Kann mit "EigeneMerkmale von Form" modifiziert werden.
    'Diese Routine nicht mit dem Code-Editor modifizieren.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdStandard = New System.Windows.Forms.Button
        Me.chkUpsideDown = New System.Windows.Forms.CheckBox
        Me._optShowFront_0 = New System.Windows.Forms.RadioButton
        Me._optShowFront_1 = New System.Windows.Forms.RadioButton
        Me.picPage = New System.Windows.Forms.PictureBox
        Me.tabPrintCard = New System.Windows.Forms.TabControl
        Me.tpgLayout = New System.Windows.Forms.TabPage
        Me.cmdLandscape = New System.Windows.Forms.Button
        Me.cmdPortrait = New System.Windows.Forms.Button
        Me.f3dDivision = New System.Windows.Forms.GroupBox
        Me.nudYDiv = New System.Windows.Forms.NumericUpDown
        Me.nudXDiv = New System.Windows.Forms.NumericUpDown
        Me.cmdDivPreset4 = New System.Windows.Forms.Button
        Me.cmdDivPreset3 = New System.Windows.Forms.Button
        Me.cmdDivPreset2 = New System.Windows.Forms.Button
        Me.cmdDivPreset1 = New System.Windows.Forms.Button
        Me.lblXDiv = New System.Windows.Forms.Label
        Me.lblYDiv = New System.Windows.Forms.Label
        Me.f3dCardBorder = New System.Windows.Forms.GroupBox
        Me.nudYBorder = New System.Windows.Forms.NumericUpDown
        Me.nudXBorder = New System.Windows.Forms.NumericUpDown
        Me.lblYPercent = New System.Windows.Forms.Label
        Me.lblXPercent = New System.Windows.Forms.Label
        Me.lblXBorder = New System.Windows.Forms.Label
        Me.lblYBorder = New System.Windows.Forms.Label
        Me.chkOnlyPrintable = New System.Windows.Forms.CheckBox
        Me.chkLeaveBlank = New System.Windows.Forms.CheckBox
        Me.tpgFont = New System.Windows.Forms.TabPage
        Me.f3dAlignment = New System.Windows.Forms.GroupBox
        Me.cboYAlign = New System.Windows.Forms.ComboBox
        Me.cboXAlign = New System.Windows.Forms.ComboBox
        Me.lblXAlign = New System.Windows.Forms.Label
        Me.lblYAlign = New System.Windows.Forms.Label
        Me.f3dFontExpand = New System.Windows.Forms.GroupBox
        Me.dudExpMax = New System.Windows.Forms.DomainUpDown
        Me.dudExpMin = New System.Windows.Forms.DomainUpDown
        Me.lblFontExpandInfo = New System.Windows.Forms.Label
        Me.lblExpMax = New System.Windows.Forms.Label
        Me.lblExpMin = New System.Windows.Forms.Label
        Me.tpgContent = New System.Windows.Forms.TabPage
        Me.f3dBackPage = New System.Windows.Forms.Panel
        Me.cboBackLine = New System.Windows.Forms.ComboBox
        Me.cboBackCont = New System.Windows.Forms.ComboBox
        Me._lblOutSimple_1 = New System.Windows.Forms.Label
        Me._Label2_5 = New System.Windows.Forms.Label
        Me._Label2_2 = New System.Windows.Forms.Label
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._cmdOutSimple_1 = New System.Windows.Forms.Button
        Me.lblReverse = New System.Windows.Forms.Label
        Me.f3dFrontPage = New System.Windows.Forms.Panel
        Me.cboFrontLine = New System.Windows.Forms.ComboBox
        Me.cboFrontCont = New System.Windows.Forms.ComboBox
        Me._lblOutSimple_0 = New System.Windows.Forms.Label
        Me._Label2_4 = New System.Windows.Forms.Label
        Me._Label2_3 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._cmdOutSimple_0 = New System.Windows.Forms.Button
        Me.lblFrontPage = New System.Windows.Forms.Label
        Me.lblCalcPages = New System.Windows.Forms.Label
        Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.cmdOutSimple = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblOutSimple = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optShowFront = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPrintCard.SuspendLayout()
        Me.tpgLayout.SuspendLayout()
        Me.f3dDivision.SuspendLayout()
        CType(Me.nudYDiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudXDiv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.f3dCardBorder.SuspendLayout()
        CType(Me.nudYBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudXBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgFont.SuspendLayout()
        Me.f3dAlignment.SuspendLayout()
        Me.f3dFontExpand.SuspendLayout()
        Me.tpgContent.SuspendLayout()
        Me.f3dBackPage.SuspendLayout()
        Me.f3dFrontPage.SuspendLayout()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdOutSimple, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOutSimple, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optShowFront, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdStandard
        '
        Me.cmdStandard.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStandard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStandard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStandard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStandard.Location = New System.Drawing.Point(344, 416)
        Me.cmdStandard.Name = "cmdStandard"
        Me.cmdStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStandard.Size = New System.Drawing.Size(153, 25)
        Me.cmdStandard.TabIndex = 77
        Me.cmdStandard.Text = "Standardeinstellungen§02788§"
        Me.ToolTip1.SetToolTip(Me.cmdStandard, "Standardeinstellungen setzen§02789§")
        Me.cmdStandard.UseVisualStyleBackColor = False
        '
        'chkUpsideDown
        '
        Me.chkUpsideDown.AutoSize = True
        Me.chkUpsideDown.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkUpsideDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUpsideDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUpsideDown.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkUpsideDown.Location = New System.Drawing.Point(24, 344)
        Me.chkUpsideDown.Name = "chkUpsideDown"
        Me.chkUpsideDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUpsideDown.Size = New System.Drawing.Size(244, 18)
        Me.chkUpsideDown.TabIndex = 30
        Me.chkUpsideDown.Text = "Rückseite auf Kopf stehend drucken§02790§"
        Me.ToolTip1.SetToolTip(Me.chkUpsideDown, "Wenn Sie diese Option aktivieren, entspricht auf jedem Kärtchen die Vorderseiten-O" & _
                "berkante der Rückseiten-Unterkante§02791§")
        Me.chkUpsideDown.UseVisualStyleBackColor = False
        '
        '_optShowFront_0
        '
        Me._optShowFront_0.AutoSize = True
        Me._optShowFront_0.BackColor = System.Drawing.SystemColors.Control
        Me._optShowFront_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optShowFront_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optShowFront_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optShowFront.SetIndex(Me._optShowFront_0, CType(0, Short))
        Me._optShowFront_0.Location = New System.Drawing.Point(344, 128)
        Me._optShowFront_0.Name = "_optShowFront_0"
        Me._optShowFront_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optShowFront_0.Size = New System.Drawing.Size(161, 18)
        Me._optShowFront_0.TabIndex = 73
        Me._optShowFront_0.Text = "R&ückseite anzeigen§02792§"
        Me._optShowFront_0.UseVisualStyleBackColor = False
        '
        '_optShowFront_1
        '
        Me._optShowFront_1.AutoSize = True
        Me._optShowFront_1.BackColor = System.Drawing.SystemColors.Control
        Me._optShowFront_1.Checked = True
        Me._optShowFront_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optShowFront_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optShowFront_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optShowFront.SetIndex(Me._optShowFront_1, CType(1, Short))
        Me._optShowFront_1.Location = New System.Drawing.Point(344, 112)
        Me._optShowFront_1.Name = "_optShowFront_1"
        Me._optShowFront_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optShowFront_1.Size = New System.Drawing.Size(171, 18)
        Me._optShowFront_1.TabIndex = 72
        Me._optShowFront_1.TabStop = True
        Me._optShowFront_1.Text = "&Vorderseite anzeigen§02793§"
        Me._optShowFront_1.UseVisualStyleBackColor = False
        '
        'picPage
        '
        Me.picPage.BackColor = System.Drawing.SystemColors.Window
        Me.picPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPage.Location = New System.Drawing.Point(344, 152)
        Me.picPage.Name = "picPage"
        Me.picPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPage.Size = New System.Drawing.Size(153, 217)
        Me.picPage.TabIndex = 74
        Me.picPage.TabStop = False
        '
        'tabPrintCard
        '
        Me.tabPrintCard.Controls.Add(Me.tpgLayout)
        Me.tabPrintCard.Controls.Add(Me.tpgFont)
        Me.tabPrintCard.Controls.Add(Me.tpgContent)
        Me.tabPrintCard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPrintCard.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabPrintCard.Location = New System.Drawing.Point(16, 40)
        Me.tabPrintCard.Name = "tabPrintCard"
        Me.tabPrintCard.SelectedIndex = 1
        Me.tabPrintCard.Size = New System.Drawing.Size(304, 401)
        Me.tabPrintCard.TabIndex = 0
        '
        'tpgLayout
        '
        Me.tpgLayout.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgLayout.Controls.Add(Me.cmdLandscape)
        Me.tpgLayout.Controls.Add(Me.cmdPortrait)
        Me.tpgLayout.Controls.Add(Me.f3dDivision)
        Me.tpgLayout.Controls.Add(Me.f3dCardBorder)
        Me.tpgLayout.Controls.Add(Me.chkOnlyPrintable)
        Me.tpgLayout.Controls.Add(Me.chkLeaveBlank)
        Me.tpgLayout.Controls.Add(Me.chkUpsideDown)
        Me.tpgLayout.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgLayout.Location = New System.Drawing.Point(4, 22)
        Me.tpgLayout.Name = "tpgLayout"
        Me.tpgLayout.Size = New System.Drawing.Size(296, 375)
        Me.tpgLayout.TabIndex = 1
        Me.tpgLayout.Text = "&Layout§02794§"
        Me.tpgLayout.UseVisualStyleBackColor = True
        '
        'cmdLandscape
        '
        Me.cmdLandscape.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdLandscape.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLandscape.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLandscape.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdLandscape.Location = New System.Drawing.Point(120, 16)
        Me.cmdLandscape.Name = "cmdLandscape"
        Me.cmdLandscape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLandscape.Size = New System.Drawing.Size(81, 29)
        Me.cmdLandscape.TabIndex = 9
        Me.cmdLandscape.Text = "&Quer§02795§"
        Me.cmdLandscape.UseVisualStyleBackColor = False
        '
        'cmdPortrait
        '
        Me.cmdPortrait.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdPortrait.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPortrait.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPortrait.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdPortrait.Location = New System.Drawing.Point(24, 16)
        Me.cmdPortrait.Name = "cmdPortrait"
        Me.cmdPortrait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPortrait.Size = New System.Drawing.Size(81, 29)
        Me.cmdPortrait.TabIndex = 8
        Me.cmdPortrait.Text = "&Hochkant§02796§"
        Me.cmdPortrait.UseVisualStyleBackColor = False
        '
        'f3dDivision
        '
        Me.f3dDivision.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dDivision.Controls.Add(Me.nudYDiv)
        Me.f3dDivision.Controls.Add(Me.nudXDiv)
        Me.f3dDivision.Controls.Add(Me.cmdDivPreset4)
        Me.f3dDivision.Controls.Add(Me.cmdDivPreset3)
        Me.f3dDivision.Controls.Add(Me.cmdDivPreset2)
        Me.f3dDivision.Controls.Add(Me.cmdDivPreset1)
        Me.f3dDivision.Controls.Add(Me.lblXDiv)
        Me.f3dDivision.Controls.Add(Me.lblYDiv)
        Me.f3dDivision.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dDivision.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dDivision.Location = New System.Drawing.Point(24, 56)
        Me.f3dDivision.Name = "f3dDivision"
        Me.f3dDivision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dDivision.Size = New System.Drawing.Size(233, 129)
        Me.f3dDivision.TabIndex = 10
        Me.f3dDivision.TabStop = False
        Me.f3dDivision.Text = "Aufteilung des Blattes§02797§"
        '
        'nudYDiv
        '
        Me.nudYDiv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudYDiv.InterceptArrowKeys = False
        Me.nudYDiv.Location = New System.Drawing.Point(96, 56)
        Me.nudYDiv.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudYDiv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudYDiv.Name = "nudYDiv"
        Me.nudYDiv.Size = New System.Drawing.Size(40, 20)
        Me.nudYDiv.TabIndex = 22
        Me.nudYDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudYDiv.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'nudXDiv
        '
        Me.nudXDiv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudXDiv.InterceptArrowKeys = False
        Me.nudXDiv.Location = New System.Drawing.Point(96, 32)
        Me.nudXDiv.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudXDiv.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudXDiv.Name = "nudXDiv"
        Me.nudXDiv.Size = New System.Drawing.Size(40, 20)
        Me.nudXDiv.TabIndex = 21
        Me.nudXDiv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudXDiv.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'cmdDivPreset4
        '
        Me.cmdDivPreset4.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDivPreset4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivPreset4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDivPreset4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivPreset4.Location = New System.Drawing.Point(144, 88)
        Me.cmdDivPreset4.Name = "cmdDivPreset4"
        Me.cmdDivPreset4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivPreset4.Size = New System.Drawing.Size(40, 24)
        Me.cmdDivPreset4.TabIndex = 34
        Me.cmdDivPreset4.Text = "4 x 8§02798§"
        Me.cmdDivPreset4.UseVisualStyleBackColor = False
        '
        'cmdDivPreset3
        '
        Me.cmdDivPreset3.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDivPreset3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivPreset3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDivPreset3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivPreset3.Location = New System.Drawing.Point(104, 88)
        Me.cmdDivPreset3.Name = "cmdDivPreset3"
        Me.cmdDivPreset3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivPreset3.Size = New System.Drawing.Size(40, 24)
        Me.cmdDivPreset3.TabIndex = 33
        Me.cmdDivPreset3.Text = "3 x 6§02799§"
        Me.cmdDivPreset3.UseVisualStyleBackColor = False
        '
        'cmdDivPreset2
        '
        Me.cmdDivPreset2.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDivPreset2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivPreset2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDivPreset2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivPreset2.Location = New System.Drawing.Point(64, 88)
        Me.cmdDivPreset2.Name = "cmdDivPreset2"
        Me.cmdDivPreset2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivPreset2.Size = New System.Drawing.Size(40, 24)
        Me.cmdDivPreset2.TabIndex = 32
        Me.cmdDivPreset2.Text = "2 x 5§02800§"
        Me.cmdDivPreset2.UseVisualStyleBackColor = False
        '
        'cmdDivPreset1
        '
        Me.cmdDivPreset1.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDivPreset1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivPreset1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDivPreset1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivPreset1.Location = New System.Drawing.Point(24, 88)
        Me.cmdDivPreset1.Name = "cmdDivPreset1"
        Me.cmdDivPreset1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivPreset1.Size = New System.Drawing.Size(40, 24)
        Me.cmdDivPreset1.TabIndex = 31
        Me.cmdDivPreset1.Text = "2 x 4§02801§"
        Me.cmdDivPreset1.UseVisualStyleBackColor = False
        '
        'lblXDiv
        '
        Me.lblXDiv.AutoSize = True
        Me.lblXDiv.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblXDiv.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXDiv.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXDiv.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblXDiv.Location = New System.Drawing.Point(24, 32)
        Me.lblXDiv.Name = "lblXDiv"
        Me.lblXDiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXDiv.Size = New System.Drawing.Size(119, 16)
        Me.lblXDiv.TabIndex = 11
        Me.lblXDiv.Text = "Hori&zontal:§02802§"
        '
        'lblYDiv
        '
        Me.lblYDiv.AutoSize = True
        Me.lblYDiv.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblYDiv.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYDiv.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYDiv.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblYDiv.Location = New System.Drawing.Point(24, 57)
        Me.lblYDiv.Name = "lblYDiv"
        Me.lblYDiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYDiv.Size = New System.Drawing.Size(105, 16)
        Me.lblYDiv.TabIndex = 14
        Me.lblYDiv.Text = "Verti&kal:§02803§"
        '
        'f3dCardBorder
        '
        Me.f3dCardBorder.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dCardBorder.Controls.Add(Me.nudYBorder)
        Me.f3dCardBorder.Controls.Add(Me.nudXBorder)
        Me.f3dCardBorder.Controls.Add(Me.lblYPercent)
        Me.f3dCardBorder.Controls.Add(Me.lblXPercent)
        Me.f3dCardBorder.Controls.Add(Me.lblXBorder)
        Me.f3dCardBorder.Controls.Add(Me.lblYBorder)
        Me.f3dCardBorder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dCardBorder.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dCardBorder.Location = New System.Drawing.Point(24, 196)
        Me.f3dCardBorder.Name = "f3dCardBorder"
        Me.f3dCardBorder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dCardBorder.Size = New System.Drawing.Size(233, 105)
        Me.f3dCardBorder.TabIndex = 21
        Me.f3dCardBorder.TabStop = False
        Me.f3dCardBorder.Text = "Ränder der Kärtchen§02804§"
        '
        'nudYBorder
        '
        Me.nudYBorder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudYBorder.InterceptArrowKeys = False
        Me.nudYBorder.Location = New System.Drawing.Point(104, 64)
        Me.nudYBorder.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudYBorder.Name = "nudYBorder"
        Me.nudYBorder.Size = New System.Drawing.Size(40, 20)
        Me.nudYBorder.TabIndex = 30
        Me.nudYBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudYBorder.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nudXBorder
        '
        Me.nudXBorder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudXBorder.InterceptArrowKeys = False
        Me.nudXBorder.Location = New System.Drawing.Point(104, 32)
        Me.nudXBorder.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudXBorder.Name = "nudXBorder"
        Me.nudXBorder.Size = New System.Drawing.Size(40, 20)
        Me.nudXBorder.TabIndex = 29
        Me.nudXBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudXBorder.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblYPercent
        '
        Me.lblYPercent.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblYPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYPercent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYPercent.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblYPercent.Location = New System.Drawing.Point(152, 65)
        Me.lblYPercent.Name = "lblYPercent"
        Me.lblYPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYPercent.Size = New System.Drawing.Size(24, 16)
        Me.lblYPercent.TabIndex = 31
        Me.lblYPercent.Text = "%"
        '
        'lblXPercent
        '
        Me.lblXPercent.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblXPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXPercent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXPercent.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblXPercent.Location = New System.Drawing.Point(152, 33)
        Me.lblXPercent.Name = "lblXPercent"
        Me.lblXPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXPercent.Size = New System.Drawing.Size(24, 16)
        Me.lblXPercent.TabIndex = 28
        Me.lblXPercent.Text = "%"
        '
        'lblXBorder
        '
        Me.lblXBorder.AutoSize = True
        Me.lblXBorder.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblXBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXBorder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXBorder.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblXBorder.Location = New System.Drawing.Point(24, 33)
        Me.lblXBorder.Name = "lblXBorder"
        Me.lblXBorder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXBorder.Size = New System.Drawing.Size(119, 16)
        Me.lblXBorder.TabIndex = 22
        Me.lblXBorder.Text = "Horizo&ntal:§02805§"
        '
        'lblYBorder
        '
        Me.lblYBorder.AutoSize = True
        Me.lblYBorder.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblYBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYBorder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYBorder.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblYBorder.Location = New System.Drawing.Point(24, 65)
        Me.lblYBorder.Name = "lblYBorder"
        Me.lblYBorder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYBorder.Size = New System.Drawing.Size(105, 16)
        Me.lblYBorder.TabIndex = 25
        Me.lblYBorder.Text = "Ve&rtikal:§02806§"
        '
        'chkOnlyPrintable
        '
        Me.chkOnlyPrintable.AutoSize = True
        Me.chkOnlyPrintable.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkOnlyPrintable.Checked = True
        Me.chkOnlyPrintable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyPrintable.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOnlyPrintable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnlyPrintable.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkOnlyPrintable.Location = New System.Drawing.Point(24, 312)
        Me.chkOnlyPrintable.Name = "chkOnlyPrintable"
        Me.chkOnlyPrintable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnlyPrintable.Size = New System.Drawing.Size(250, 18)
        Me.chkOnlyPrintable.TabIndex = 28
        Me.chkOnlyPrintable.Text = "Nur i&m bedruckbaren Bereich drucken§02807§"
        Me.chkOnlyPrintable.UseVisualStyleBackColor = False
        '
        'chkLeaveBlank
        '
        Me.chkLeaveBlank.AutoSize = True
        Me.chkLeaveBlank.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkLeaveBlank.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLeaveBlank.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLeaveBlank.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkLeaveBlank.Location = New System.Drawing.Point(24, 328)
        Me.chkLeaveBlank.Name = "chkLeaveBlank"
        Me.chkLeaveBlank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLeaveBlank.Size = New System.Drawing.Size(222, 18)
        Me.chkLeaveBlank.TabIndex = 29
        Me.chkLeaveBlank.Text = "&Untere Reihe unbedruckt lassen§02808§"
        Me.chkLeaveBlank.UseVisualStyleBackColor = False
        '
        'tpgFont
        '
        Me.tpgFont.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgFont.Controls.Add(Me.f3dAlignment)
        Me.tpgFont.Controls.Add(Me.f3dFontExpand)
        Me.tpgFont.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgFont.Location = New System.Drawing.Point(4, 22)
        Me.tpgFont.Name = "tpgFont"
        Me.tpgFont.Size = New System.Drawing.Size(296, 375)
        Me.tpgFont.TabIndex = 2
        Me.tpgFont.Text = "&Schrift§02809§"
        Me.tpgFont.UseVisualStyleBackColor = True
        '
        'f3dAlignment
        '
        Me.f3dAlignment.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dAlignment.Controls.Add(Me.cboYAlign)
        Me.f3dAlignment.Controls.Add(Me.cboXAlign)
        Me.f3dAlignment.Controls.Add(Me.lblXAlign)
        Me.f3dAlignment.Controls.Add(Me.lblYAlign)
        Me.f3dAlignment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dAlignment.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dAlignment.Location = New System.Drawing.Point(16, 216)
        Me.f3dAlignment.Name = "f3dAlignment"
        Me.f3dAlignment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dAlignment.Size = New System.Drawing.Size(249, 121)
        Me.f3dAlignment.TabIndex = 39
        Me.f3dAlignment.TabStop = False
        Me.f3dAlignment.Text = "Ausrichtung§02810§"
        '
        'cboYAlign
        '
        Me.cboYAlign.BackColor = System.Drawing.SystemColors.Window
        Me.cboYAlign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboYAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYAlign.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboYAlign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboYAlign.FormattingEnabled = True
        Me.cboYAlign.Location = New System.Drawing.Point(104, 72)
        Me.cboYAlign.Name = "cboYAlign"
        Me.cboYAlign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboYAlign.Size = New System.Drawing.Size(113, 22)
        Me.cboYAlign.TabIndex = 43
        '
        'cboXAlign
        '
        Me.cboXAlign.BackColor = System.Drawing.SystemColors.Window
        Me.cboXAlign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboXAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXAlign.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboXAlign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboXAlign.FormattingEnabled = True
        Me.cboXAlign.Location = New System.Drawing.Point(104, 40)
        Me.cboXAlign.Name = "cboXAlign"
        Me.cboXAlign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboXAlign.Size = New System.Drawing.Size(113, 22)
        Me.cboXAlign.TabIndex = 41
        '
        'lblXAlign
        '
        Me.lblXAlign.AutoSize = True
        Me.lblXAlign.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblXAlign.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXAlign.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXAlign.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblXAlign.Location = New System.Drawing.Point(24, 40)
        Me.lblXAlign.Name = "lblXAlign"
        Me.lblXAlign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXAlign.Size = New System.Drawing.Size(119, 16)
        Me.lblXAlign.TabIndex = 40
        Me.lblXAlign.Text = "Hori&zontal:§02811§"
        '
        'lblYAlign
        '
        Me.lblYAlign.AutoSize = True
        Me.lblYAlign.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblYAlign.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYAlign.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYAlign.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblYAlign.Location = New System.Drawing.Point(24, 72)
        Me.lblYAlign.Name = "lblYAlign"
        Me.lblYAlign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYAlign.Size = New System.Drawing.Size(105, 16)
        Me.lblYAlign.TabIndex = 42
        Me.lblYAlign.Text = "Verti&kal:§02812§"
        '
        'f3dFontExpand
        '
        Me.f3dFontExpand.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dFontExpand.Controls.Add(Me.dudExpMax)
        Me.f3dFontExpand.Controls.Add(Me.dudExpMin)
        Me.f3dFontExpand.Controls.Add(Me.lblFontExpandInfo)
        Me.f3dFontExpand.Controls.Add(Me.lblExpMax)
        Me.f3dFontExpand.Controls.Add(Me.lblExpMin)
        Me.f3dFontExpand.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dFontExpand.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dFontExpand.Location = New System.Drawing.Point(16, 16)
        Me.f3dFontExpand.Name = "f3dFontExpand"
        Me.f3dFontExpand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dFontExpand.Size = New System.Drawing.Size(249, 185)
        Me.f3dFontExpand.TabIndex = 31
        Me.f3dFontExpand.TabStop = False
        Me.f3dFontExpand.Text = "Schriftgröße§02813§"
        '
        'dudExpMax
        '
        Me.dudExpMax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudExpMax.Location = New System.Drawing.Point(120, 72)
        Me.dudExpMax.Name = "dudExpMax"
        Me.dudExpMax.Size = New System.Drawing.Size(48, 20)
        Me.dudExpMax.TabIndex = 40
        Me.dudExpMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dudExpMin
        '
        Me.dudExpMin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudExpMin.Location = New System.Drawing.Point(120, 40)
        Me.dudExpMin.Name = "dudExpMin"
        Me.dudExpMin.Size = New System.Drawing.Size(48, 20)
        Me.dudExpMin.TabIndex = 39
        Me.dudExpMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFontExpandInfo
        '
        Me.lblFontExpandInfo.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblFontExpandInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFontExpandInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFontExpandInfo.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblFontExpandInfo.Location = New System.Drawing.Point(16, 113)
        Me.lblFontExpandInfo.Name = "lblFontExpandInfo"
        Me.lblFontExpandInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFontExpandInfo.Size = New System.Drawing.Size(225, 57)
        Me.lblFontExpandInfo.TabIndex = 38
        Me.lblFontExpandInfo.Text = "Die Kärtchen werden innerhalb der hier eingegebenen Grenzen so groß wie möglich b" & _
            "edruckt.§02814§"
        '
        'lblExpMax
        '
        Me.lblExpMax.AutoSize = True
        Me.lblExpMax.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblExpMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpMax.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblExpMax.Location = New System.Drawing.Point(32, 73)
        Me.lblExpMax.Name = "lblExpMax"
        Me.lblExpMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpMax.Size = New System.Drawing.Size(123, 16)
        Me.lblExpMax.TabIndex = 35
        Me.lblExpMax.Text = "&Höchstens:§02815§"
        '
        'lblExpMin
        '
        Me.lblExpMin.AutoSize = True
        Me.lblExpMin.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblExpMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpMin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpMin.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblExpMin.Location = New System.Drawing.Point(32, 41)
        Me.lblExpMin.Name = "lblExpMin"
        Me.lblExpMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpMin.Size = New System.Drawing.Size(128, 16)
        Me.lblExpMin.TabIndex = 32
        Me.lblExpMin.Text = "&Mindestens:§02816§"
        '
        'tpgContent
        '
        Me.tpgContent.BackColor = System.Drawing.SystemColors.Highlight
        Me.tpgContent.Controls.Add(Me.f3dBackPage)
        Me.tpgContent.Controls.Add(Me.f3dFrontPage)
        Me.tpgContent.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.tpgContent.Location = New System.Drawing.Point(4, 22)
        Me.tpgContent.Name = "tpgContent"
        Me.tpgContent.Size = New System.Drawing.Size(296, 375)
        Me.tpgContent.TabIndex = 3
        Me.tpgContent.Text = "&Inhalt§02817§"
        Me.tpgContent.UseVisualStyleBackColor = True
        '
        'f3dBackPage
        '
        Me.f3dBackPage.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dBackPage.Controls.Add(Me.cboBackLine)
        Me.f3dBackPage.Controls.Add(Me.cboBackCont)
        Me.f3dBackPage.Controls.Add(Me._lblOutSimple_1)
        Me.f3dBackPage.Controls.Add(Me._Label2_5)
        Me.f3dBackPage.Controls.Add(Me._Label2_2)
        Me.f3dBackPage.Controls.Add(Me._Label2_1)
        Me.f3dBackPage.Controls.Add(Me._cmdOutSimple_1)
        Me.f3dBackPage.Controls.Add(Me.lblReverse)
        Me.f3dBackPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dBackPage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dBackPage.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dBackPage.Location = New System.Drawing.Point(8, 192)
        Me.f3dBackPage.Name = "f3dBackPage"
        Me.f3dBackPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dBackPage.Size = New System.Drawing.Size(265, 169)
        Me.f3dBackPage.TabIndex = 70
        '
        'cboBackLine
        '
        Me.cboBackLine.BackColor = System.Drawing.SystemColors.Window
        Me.cboBackLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBackLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBackLine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBackLine.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBackLine.FormattingEnabled = True
        Me.cboBackLine.Location = New System.Drawing.Point(72, 30)
        Me.cboBackLine.Name = "cboBackLine"
        Me.cboBackLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBackLine.Size = New System.Drawing.Size(177, 22)
        Me.cboBackLine.TabIndex = 54
        '
        'cboBackCont
        '
        Me.cboBackCont.BackColor = System.Drawing.SystemColors.Window
        Me.cboBackCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBackCont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBackCont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBackCont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBackCont.FormattingEnabled = True
        Me.cboBackCont.Location = New System.Drawing.Point(72, 54)
        Me.cboBackCont.Name = "cboBackCont"
        Me.cboBackCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBackCont.Size = New System.Drawing.Size(177, 22)
        Me.cboBackCont.TabIndex = 56
        '
        '_lblOutSimple_1
        '
        Me._lblOutSimple_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblOutSimple_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutSimple_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutSimple_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblOutSimple.SetIndex(Me._lblOutSimple_1, CType(1, Short))
        Me._lblOutSimple_1.Location = New System.Drawing.Point(72, 80)
        Me._lblOutSimple_1.Name = "_lblOutSimple_1"
        Me._lblOutSimple_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutSimple_1.Size = New System.Drawing.Size(193, 89)
        Me._lblOutSimple_1.TabIndex = 59
        '
        '_Label2_5
        '
        Me._Label2_5.AutoSize = True
        Me._Label2_5.BackColor = System.Drawing.SystemColors.Highlight
        Me._Label2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.SetIndex(Me._Label2_5, CType(5, Short))
        Me._Label2_5.Location = New System.Drawing.Point(16, 80)
        Me._Label2_5.Name = "_Label2_5"
        Me._Label2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_5.Size = New System.Drawing.Size(102, 16)
        Me._Label2_5.TabIndex = 57
        Me._Label2_5.Text = "Format:§02819§"
        '
        '_Label2_2
        '
        Me._Label2_2.AutoSize = True
        Me._Label2_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.SetIndex(Me._Label2_2, CType(2, Short))
        Me._Label2_2.Location = New System.Drawing.Point(16, 56)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(92, 16)
        Me._Label2_2.TabIndex = 55
        Me._Label2_2.Text = "Inhalt:§02821§"
        '
        '_Label2_1
        '
        Me._Label2_1.AutoSize = True
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
        Me._Label2_1.Location = New System.Drawing.Point(16, 32)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(95, 16)
        Me._Label2_1.TabIndex = 53
        Me._Label2_1.Text = "Linien:§02822§"
        '
        '_cmdOutSimple_1
        '
        Me._cmdOutSimple_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._cmdOutSimple_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOutSimple_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOutSimple_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdOutSimple.SetIndex(Me._cmdOutSimple_1, CType(1, Short))
        Me._cmdOutSimple_1.Location = New System.Drawing.Point(16, 104)
        Me._cmdOutSimple_1.Name = "_cmdOutSimple_1"
        Me._cmdOutSimple_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOutSimple_1.Size = New System.Drawing.Size(52, 25)
        Me._cmdOutSimple_1.TabIndex = 58
        Me._cmdOutSimple_1.Text = "Ände&rn§02818§"
        Me._cmdOutSimple_1.UseVisualStyleBackColor = False
        '
        'lblReverse
        '
        Me.lblReverse.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblReverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReverse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReverse.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblReverse.Location = New System.Drawing.Point(8, 0)
        Me.lblReverse.Name = "lblReverse"
        Me.lblReverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReverse.Size = New System.Drawing.Size(249, 25)
        Me.lblReverse.TabIndex = 52
        Me.lblReverse.Text = "Rückseite§02820§"
        '
        'f3dFrontPage
        '
        Me.f3dFrontPage.BackColor = System.Drawing.SystemColors.Highlight
        Me.f3dFrontPage.Controls.Add(Me.cboFrontLine)
        Me.f3dFrontPage.Controls.Add(Me.cboFrontCont)
        Me.f3dFrontPage.Controls.Add(Me._lblOutSimple_0)
        Me.f3dFrontPage.Controls.Add(Me._Label2_4)
        Me.f3dFrontPage.Controls.Add(Me._Label2_3)
        Me.f3dFrontPage.Controls.Add(Me._Label2_0)
        Me.f3dFrontPage.Controls.Add(Me._cmdOutSimple_0)
        Me.f3dFrontPage.Controls.Add(Me.lblFrontPage)
        Me.f3dFrontPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.f3dFrontPage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f3dFrontPage.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.f3dFrontPage.Location = New System.Drawing.Point(8, 16)
        Me.f3dFrontPage.Name = "f3dFrontPage"
        Me.f3dFrontPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.f3dFrontPage.Size = New System.Drawing.Size(265, 169)
        Me.f3dFrontPage.TabIndex = 71
        '
        'cboFrontLine
        '
        Me.cboFrontLine.BackColor = System.Drawing.SystemColors.Window
        Me.cboFrontLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFrontLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrontLine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFrontLine.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFrontLine.FormattingEnabled = True
        Me.cboFrontLine.Location = New System.Drawing.Point(72, 30)
        Me.cboFrontLine.Name = "cboFrontLine"
        Me.cboFrontLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFrontLine.Size = New System.Drawing.Size(177, 22)
        Me.cboFrontLine.TabIndex = 46
        '
        'cboFrontCont
        '
        Me.cboFrontCont.BackColor = System.Drawing.SystemColors.Window
        Me.cboFrontCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFrontCont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrontCont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFrontCont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFrontCont.FormattingEnabled = True
        Me.cboFrontCont.Location = New System.Drawing.Point(72, 54)
        Me.cboFrontCont.Name = "cboFrontCont"
        Me.cboFrontCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFrontCont.Size = New System.Drawing.Size(177, 22)
        Me.cboFrontCont.TabIndex = 48
        '
        '_lblOutSimple_0
        '
        Me._lblOutSimple_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblOutSimple_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutSimple_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutSimple_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblOutSimple.SetIndex(Me._lblOutSimple_0, CType(0, Short))
        Me._lblOutSimple_0.Location = New System.Drawing.Point(72, 80)
        Me._lblOutSimple_0.Name = "_lblOutSimple_0"
        Me._lblOutSimple_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutSimple_0.Size = New System.Drawing.Size(193, 89)
        Me._lblOutSimple_0.TabIndex = 51
        '
        '_Label2_4
        '
        Me._Label2_4.AutoSize = True
        Me._Label2_4.BackColor = System.Drawing.SystemColors.Highlight
        Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.SetIndex(Me._Label2_4, CType(4, Short))
        Me._Label2_4.Location = New System.Drawing.Point(16, 80)
        Me._Label2_4.Name = "_Label2_4"
        Me._Label2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_4.Size = New System.Drawing.Size(102, 16)
        Me._Label2_4.TabIndex = 49
        Me._Label2_4.Text = "Format:§02824§"
        '
        '_Label2_3
        '
        Me._Label2_3.AutoSize = True
        Me._Label2_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.SetIndex(Me._Label2_3, CType(3, Short))
        Me._Label2_3.Location = New System.Drawing.Point(16, 56)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(92, 16)
        Me._Label2_3.TabIndex = 47
        Me._Label2_3.Text = "In&halt:§02826§"
        '
        '_Label2_0
        '
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(16, 32)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(95, 16)
        Me._Label2_0.TabIndex = 45
        Me._Label2_0.Text = "Li&nien:§02827§"
        '
        '_cmdOutSimple_0
        '
        Me._cmdOutSimple_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._cmdOutSimple_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOutSimple_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOutSimple_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdOutSimple.SetIndex(Me._cmdOutSimple_0, CType(0, Short))
        Me._cmdOutSimple_0.Location = New System.Drawing.Point(16, 104)
        Me._cmdOutSimple_0.Name = "_cmdOutSimple_0"
        Me._cmdOutSimple_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOutSimple_0.Size = New System.Drawing.Size(52, 25)
        Me._cmdOutSimple_0.TabIndex = 50
        Me._cmdOutSimple_0.Text = "&Ändern§02823§"
        Me._cmdOutSimple_0.UseVisualStyleBackColor = False
        '
        'lblFrontPage
        '
        Me.lblFrontPage.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblFrontPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrontPage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontPage.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblFrontPage.Location = New System.Drawing.Point(8, 0)
        Me.lblFrontPage.Name = "lblFrontPage"
        Me.lblFrontPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrontPage.Size = New System.Drawing.Size(249, 25)
        Me.lblFrontPage.TabIndex = 44
        Me.lblFrontPage.Text = "Vorderseite§02825§"
        '
        'lblCalcPages
        '
        Me.lblCalcPages.BackColor = System.Drawing.SystemColors.Control
        Me.lblCalcPages.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalcPages.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalcPages.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCalcPages.Location = New System.Drawing.Point(344, 384)
        Me.lblCalcPages.Name = "lblCalcPages"
        Me.lblCalcPages.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCalcPages.Size = New System.Drawing.Size(160, 32)
        Me.lblCalcPages.TabIndex = 75
        '
        'frmPrintCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(512, 454)
        Me.ControlBox = False
        Me.Controls.Add(Me._optShowFront_0)
        Me.Controls.Add(Me._optShowFront_1)
        Me.Controls.Add(Me.cmdStandard)
        Me.Controls.Add(Me.picPage)
        Me.Controls.Add(Me.tabPrintCard)
        Me.Controls.Add(Me.lblCalcPages)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-4, -4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintCard"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Vokabelkärtchen drucken§02828§"
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPrintCard.ResumeLayout(False)
        Me.tpgLayout.ResumeLayout(False)
        Me.tpgLayout.PerformLayout()
        Me.f3dDivision.ResumeLayout(False)
        Me.f3dDivision.PerformLayout()
        CType(Me.nudYDiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudXDiv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.f3dCardBorder.ResumeLayout(False)
        Me.f3dCardBorder.PerformLayout()
        CType(Me.nudYBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudXBorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgFont.ResumeLayout(False)
        Me.f3dAlignment.ResumeLayout(False)
        Me.f3dAlignment.PerformLayout()
        Me.f3dFontExpand.ResumeLayout(False)
        Me.f3dFontExpand.PerformLayout()
        Me.tpgContent.ResumeLayout(False)
        Me.f3dBackPage.ResumeLayout(False)
        Me.f3dBackPage.PerformLayout()
        Me.f3dFrontPage.ResumeLayout(False)
        Me.f3dFrontPage.PerformLayout()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdOutSimple, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOutSimple, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optShowFront, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _optShowFront_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optShowFront_1 As System.Windows.Forms.RadioButton
    Public WithEvents cmdStandard As System.Windows.Forms.Button
    Public WithEvents picPage As System.Windows.Forms.PictureBox
    Public WithEvents cmdLandscape As System.Windows.Forms.Button
    Public WithEvents cmdPortrait As System.Windows.Forms.Button
    Public WithEvents lblXDiv As System.Windows.Forms.Label
    Public WithEvents lblYDiv As System.Windows.Forms.Label
    Public WithEvents f3dDivision As System.Windows.Forms.GroupBox
    Public WithEvents lblXBorder As System.Windows.Forms.Label
    Public WithEvents lblYBorder As System.Windows.Forms.Label
    Public WithEvents f3dCardBorder As System.Windows.Forms.GroupBox
    Public WithEvents chkOnlyPrintable As System.Windows.Forms.CheckBox
    Public WithEvents chkLeaveBlank As System.Windows.Forms.CheckBox
    Public WithEvents chkUpsideDown As System.Windows.Forms.CheckBox
    Public WithEvents cboYAlign As System.Windows.Forms.ComboBox
    Public WithEvents cboXAlign As System.Windows.Forms.ComboBox
    Public WithEvents lblXAlign As System.Windows.Forms.Label
    Public WithEvents lblYAlign As System.Windows.Forms.Label
    Public WithEvents f3dAlignment As System.Windows.Forms.GroupBox
    Public WithEvents lblFontExpandInfo As System.Windows.Forms.Label
    Public WithEvents lblExpMax As System.Windows.Forms.Label
    Public WithEvents lblExpMin As System.Windows.Forms.Label
    Public WithEvents f3dFontExpand As System.Windows.Forms.GroupBox
    Public WithEvents _cmdOutSimple_1 As System.Windows.Forms.Button
    Public WithEvents cboBackLine As System.Windows.Forms.ComboBox
    Public WithEvents cboBackCont As System.Windows.Forms.ComboBox
    Public WithEvents _lblOutSimple_1 As System.Windows.Forms.Label
    Public WithEvents _Label2_5 As System.Windows.Forms.Label
    Public WithEvents lblReverse As System.Windows.Forms.Label
    Public WithEvents _Label2_2 As System.Windows.Forms.Label
    Public WithEvents _Label2_1 As System.Windows.Forms.Label
    Public WithEvents f3dBackPage As System.Windows.Forms.Panel
    Public WithEvents _cmdOutSimple_0 As System.Windows.Forms.Button
    Public WithEvents cboFrontLine As System.Windows.Forms.ComboBox
    Public WithEvents cboFrontCont As System.Windows.Forms.ComboBox
    Public WithEvents _lblOutSimple_0 As System.Windows.Forms.Label
    Public WithEvents _Label2_4 As System.Windows.Forms.Label
    Public WithEvents lblFrontPage As System.Windows.Forms.Label
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents _Label2_0 As System.Windows.Forms.Label
    Public WithEvents f3dFrontPage As System.Windows.Forms.Panel
    Public WithEvents tabPrintCard As System.Windows.Forms.TabControl
    Public WithEvents lblCalcPages As System.Windows.Forms.Label
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents cmdOutSimple As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblOutSimple As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optShowFront As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents tpgLayout As System.Windows.Forms.TabPage
    Public WithEvents tpgFont As System.Windows.Forms.TabPage
    Public WithEvents tpgContent As System.Windows.Forms.TabPage
    Friend WithEvents nudXDiv As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYDiv As System.Windows.Forms.NumericUpDown
    Public WithEvents lblXPercent As System.Windows.Forms.Label
    Friend WithEvents nudXBorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudYBorder As System.Windows.Forms.NumericUpDown
    Public WithEvents lblYPercent As System.Windows.Forms.Label
    Friend WithEvents dudExpMin As System.Windows.Forms.DomainUpDown
    Friend WithEvents dudExpMax As System.Windows.Forms.DomainUpDown
    Public WithEvents cmdDivPreset4 As System.Windows.Forms.Button
    Public WithEvents cmdDivPreset3 As System.Windows.Forms.Button
    Public WithEvents cmdDivPreset2 As System.Windows.Forms.Button
    Public WithEvents cmdDivPreset1 As System.Windows.Forms.Button
#End Region
End Class
