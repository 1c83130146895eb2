<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutput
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

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents vsbPreview As System.Windows.Forms.VScrollBar
    Public WithEvents timPreview As System.Windows.Forms.Timer
    Public WithEvents chkAutoPreview As System.Windows.Forms.CheckBox
    Public WithEvents cmdPreview As System.Windows.Forms.Button
    Public WithEvents _txtLin_0 As System.Windows.Forms.TextBox
    Public WithEvents cmdDelFormat As System.Windows.Forms.Button
    Public WithEvents cmdAddFormat As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _lblLinPMP_2 As System.Windows.Forms.Label
    Public WithEvents _lblLinPMP_1 As System.Windows.Forms.Label
    Public WithEvents _lblLinPMP_0 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblParElem As System.Windows.Forms.Label
    Public WithEvents _lblParPMP_2 As System.Windows.Forms.Label
    Public WithEvents _lblParPMP_1 As System.Windows.Forms.Label
    Public WithEvents _lblParPMP_0 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _lblLinLine_5 As System.Windows.Forms.Label
    Public WithEvents chkLinShow As System.Windows.Forms.CheckBox
    Public WithEvents _txtLinPMP_0 As System.Windows.Forms.TextBox
    Public WithEvents hsbPar As System.Windows.Forms.HScrollBar
    Public WithEvents cmdParLeft As System.Windows.Forms.Button
    Public WithEvents chkParShow As System.Windows.Forms.CheckBox
    Public WithEvents txtParTo As System.Windows.Forms.TextBox
    Public WithEvents txtElem As System.Windows.Forms.TextBox
    Public WithEvents cboElem As System.Windows.Forms.ComboBox
    Public WithEvents txtParFrom As System.Windows.Forms.TextBox
    Public WithEvents _txtParPMP_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtParPMP_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtParPMP_0 As System.Windows.Forms.TextBox
    Public WithEvents cmdParPrev As System.Windows.Forms.Button
    Public WithEvents cmdParRight As System.Windows.Forms.Button
    Public WithEvents cmdParDel As System.Windows.Forms.Button
    Public WithEvents cmdParInsLeft As System.Windows.Forms.Button
    Public WithEvents chkParStyAdd As System.Windows.Forms.CheckBox
    Public WithEvents cmdParNext As System.Windows.Forms.Button
    Public WithEvents cmdParInsRight As System.Windows.Forms.Button
    Public WithEvents cboTakeOver As System.Windows.Forms.ComboBox
    Public WithEvents _tabOutput_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cboGapCont As System.Windows.Forms.ComboBox
    Public WithEvents cboGapStyle As System.Windows.Forms.ComboBox
    Public WithEvents cboMedStyle As System.Windows.Forms.ComboBox
    Public WithEvents chkMedAtBeginning As System.Windows.Forms.CheckBox
    Public WithEvents txtNewSort As System.Windows.Forms.TextBox
    Public WithEvents chkReplaceSort As System.Windows.Forms.CheckBox
    Public WithEvents chkSortShow As System.Windows.Forms.CheckBox
    Public WithEvents chkMedStyAdd As System.Windows.Forms.CheckBox
    Public WithEvents chkGapStyAdd As System.Windows.Forms.CheckBox
    Public WithEvents chkGapShow As System.Windows.Forms.CheckBox
    Public WithEvents chkMedShow As System.Windows.Forms.CheckBox
    Public WithEvents _txtGapPMP_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtGapPMP_2 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblGapCont As System.Windows.Forms.Label
    Public WithEvents lblGapStyle As System.Windows.Forms.Label
    Public WithEvents _lblGapPMP_0 As System.Windows.Forms.Label
    Public WithEvents _tabOutput_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents tabOutput As System.Windows.Forms.TabControl
    Public WithEvents picPreview As System.Windows.Forms.PictureBox
    Public WithEvents cboName As System.Windows.Forms.ComboBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents _lblLin_4 As System.Windows.Forms.Label
    Public WithEvents _lblLin_3 As System.Windows.Forms.Label
    Public WithEvents _lblLin_2 As System.Windows.Forms.Label
    Public WithEvents _lblLin_1 As System.Windows.Forms.Label
    Public WithEvents _lblLin_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblGapPMP As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblLin As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblLinLine As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblLinPMP As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblParPMP As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtGapPMP As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLin As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLinPMP As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtParPMP As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.vsbPreview = New System.Windows.Forms.VScrollBar()
        Me.timPreview = New System.Windows.Forms.Timer(Me.components)
        Me.chkAutoPreview = New System.Windows.Forms.CheckBox()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me._txtLin_0 = New System.Windows.Forms.TextBox()
        Me.cmdDelFormat = New System.Windows.Forms.Button()
        Me.cmdAddFormat = New System.Windows.Forms.Button()
        Me.tabOutput = New System.Windows.Forms.TabControl()
        Me._tabOutput_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._lblLinLine_5 = New System.Windows.Forms.Label()
        Me._txtLinPMP_0 = New System.Windows.Forms.TextBox()
        Me.hsbPar = New System.Windows.Forms.HScrollBar()
        Me.cmdParLeft = New System.Windows.Forms.Button()
        Me.txtParTo = New System.Windows.Forms.TextBox()
        Me.txtElem = New System.Windows.Forms.TextBox()
        Me.cboElem = New System.Windows.Forms.ComboBox()
        Me.txtParFrom = New System.Windows.Forms.TextBox()
        Me._txtParPMP_2 = New System.Windows.Forms.TextBox()
        Me._txtParPMP_1 = New System.Windows.Forms.TextBox()
        Me._txtParPMP_0 = New System.Windows.Forms.TextBox()
        Me.cmdParPrev = New System.Windows.Forms.Button()
        Me.cmdParRight = New System.Windows.Forms.Button()
        Me.cmdParDel = New System.Windows.Forms.Button()
        Me.cmdParInsLeft = New System.Windows.Forms.Button()
        Me.cmdParNext = New System.Windows.Forms.Button()
        Me.cmdParInsRight = New System.Windows.Forms.Button()
        Me.cboTakeOver = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblLinPMP_2 = New System.Windows.Forms.Label()
        Me._lblLinPMP_1 = New System.Windows.Forms.Label()
        Me._lblLinPMP_0 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblParElem = New System.Windows.Forms.Label()
        Me._lblParPMP_2 = New System.Windows.Forms.Label()
        Me._lblParPMP_1 = New System.Windows.Forms.Label()
        Me._lblParPMP_0 = New System.Windows.Forms.Label()
        Me.chkLinShow = New System.Windows.Forms.CheckBox()
        Me.chkParShow = New System.Windows.Forms.CheckBox()
        Me.chkParStyAdd = New System.Windows.Forms.CheckBox()
        Me._tabOutput_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboGapCont = New System.Windows.Forms.ComboBox()
        Me.cboGapStyle = New System.Windows.Forms.ComboBox()
        Me.cboMedStyle = New System.Windows.Forms.ComboBox()
        Me.txtNewSort = New System.Windows.Forms.TextBox()
        Me.chkMedStyAdd = New System.Windows.Forms.CheckBox()
        Me.chkGapStyAdd = New System.Windows.Forms.CheckBox()
        Me._txtGapPMP_0 = New System.Windows.Forms.TextBox()
        Me._txtGapPMP_2 = New System.Windows.Forms.TextBox()
        Me.chkMedAtBeginning = New System.Windows.Forms.CheckBox()
        Me.chkReplaceSort = New System.Windows.Forms.CheckBox()
        Me.chkSortShow = New System.Windows.Forms.CheckBox()
        Me.chkGapShow = New System.Windows.Forms.CheckBox()
        Me.chkMedShow = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblGapCont = New System.Windows.Forms.Label()
        Me.lblGapStyle = New System.Windows.Forms.Label()
        Me._lblGapPMP_0 = New System.Windows.Forms.Label()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.cboName = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me._lblLin_4 = New System.Windows.Forms.Label()
        Me._lblLin_3 = New System.Windows.Forms.Label()
        Me._lblLin_2 = New System.Windows.Forms.Label()
        Me._lblLin_1 = New System.Windows.Forms.Label()
        Me._lblLin_0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblGapPMP = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLin = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLinLine = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblLinPMP = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblParPMP = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtGapPMP = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtLin = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtLinPMP = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtParPMP = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.tabOutput.SuspendLayout()
        Me._tabOutput_TabPage0.SuspendLayout()
        Me._tabOutput_TabPage1.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGapPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLinLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLinPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblParPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGapPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLinPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParPMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vsbPreview
        '
        Me.vsbPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbPreview.LargeChange = 500
        Me.vsbPreview.Location = New System.Drawing.Point(620, 170)
        Me.vsbPreview.Maximum = 1499
        Me.vsbPreview.Name = "vsbPreview"
        Me.vsbPreview.Size = New System.Drawing.Size(13, 237)
        Me.vsbPreview.SmallChange = 100
        Me.vsbPreview.TabIndex = 13
        Me.vsbPreview.TabStop = True
        '
        'timPreview
        '
        Me.timPreview.Enabled = True
        Me.timPreview.Interval = 400
        '
        'chkAutoPreview
        '
        Me.chkAutoPreview.AutoSize = True
        Me.chkAutoPreview.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkAutoPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoPreview.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkAutoPreview.Location = New System.Drawing.Point(520, 140)
        Me.chkAutoPreview.Name = "chkAutoPreview"
        Me.chkAutoPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoPreview.Size = New System.Drawing.Size(133, 18)
        Me.chkAutoPreview.TabIndex = 11
        Me.chkAutoPreview.Text = "Ständig anzeigen§§§§"
        Me.chkAutoPreview.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdPreview.Location = New System.Drawing.Point(392, 136)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreview.Size = New System.Drawing.Size(121, 25)
        Me.cmdPreview.TabIndex = 10
        Me.cmdPreview.Text = "Vorschau an&zeigen§§§§"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        '_txtLin_0
        '
        Me._txtLin_0.AcceptsReturn = True
        Me._txtLin_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtLin_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLin_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLin_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLin_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtLin_0.HideSelection = False
        Me.txtLin.SetIndex(Me._txtLin_0, CType(0, Short))
        Me._txtLin_0.Location = New System.Drawing.Point(160, 32)
        Me._txtLin_0.MaxLength = 0
        Me._txtLin_0.Name = "_txtLin_0"
        Me._txtLin_0.ReadOnly = True
        Me._txtLin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLin_0.Size = New System.Drawing.Size(377, 13)
        Me._txtLin_0.TabIndex = 5
        '
        'cmdDelFormat
        '
        Me.cmdDelFormat.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdDelFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelFormat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelFormat.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdDelFormat.Location = New System.Drawing.Point(544, 28)
        Me.cmdDelFormat.Name = "cmdDelFormat"
        Me.cmdDelFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelFormat.Size = New System.Drawing.Size(89, 21)
        Me.cmdDelFormat.TabIndex = 3
        Me.cmdDelFormat.Text = "Löschen§§§§"
        Me.cmdDelFormat.UseVisualStyleBackColor = False
        '
        'cmdAddFormat
        '
        Me.cmdAddFormat.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdAddFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddFormat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddFormat.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdAddFormat.Location = New System.Drawing.Point(544, 8)
        Me.cmdAddFormat.Name = "cmdAddFormat"
        Me.cmdAddFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddFormat.Size = New System.Drawing.Size(89, 21)
        Me.cmdAddFormat.TabIndex = 2
        Me.cmdAddFormat.Text = "&Hinzufügen§§§§"
        Me.cmdAddFormat.UseVisualStyleBackColor = False
        '
        'tabOutput
        '
        Me.tabOutput.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabOutput.Controls.Add(Me._tabOutput_TabPage0)
        Me.tabOutput.Controls.Add(Me._tabOutput_TabPage1)
        Me.tabOutput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabOutput.ItemSize = New System.Drawing.Size(42, 17)
        Me.tabOutput.Location = New System.Drawing.Point(0, 136)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.SelectedIndex = 0
        Me.tabOutput.Size = New System.Drawing.Size(385, 325)
        Me.tabOutput.TabIndex = 16
        '
        '_tabOutput_TabPage0
        '
        Me._tabOutput_TabPage0.Controls.Add(Me.Label5)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblLinLine_5)
        Me._tabOutput_TabPage0.Controls.Add(Me._txtLinPMP_0)
        Me._tabOutput_TabPage0.Controls.Add(Me.hsbPar)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParLeft)
        Me._tabOutput_TabPage0.Controls.Add(Me.txtParTo)
        Me._tabOutput_TabPage0.Controls.Add(Me.txtElem)
        Me._tabOutput_TabPage0.Controls.Add(Me.cboElem)
        Me._tabOutput_TabPage0.Controls.Add(Me.txtParFrom)
        Me._tabOutput_TabPage0.Controls.Add(Me._txtParPMP_2)
        Me._tabOutput_TabPage0.Controls.Add(Me._txtParPMP_1)
        Me._tabOutput_TabPage0.Controls.Add(Me._txtParPMP_0)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParPrev)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParRight)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParDel)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParInsLeft)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParNext)
        Me._tabOutput_TabPage0.Controls.Add(Me.cmdParInsRight)
        Me._tabOutput_TabPage0.Controls.Add(Me.cboTakeOver)
        Me._tabOutput_TabPage0.Controls.Add(Me.Label3)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblLinPMP_2)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblLinPMP_1)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblLinPMP_0)
        Me._tabOutput_TabPage0.Controls.Add(Me.Label4)
        Me._tabOutput_TabPage0.Controls.Add(Me.Label2)
        Me._tabOutput_TabPage0.Controls.Add(Me.lblParElem)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblParPMP_2)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblParPMP_1)
        Me._tabOutput_TabPage0.Controls.Add(Me._lblParPMP_0)
        Me._tabOutput_TabPage0.Controls.Add(Me.chkLinShow)
        Me._tabOutput_TabPage0.Controls.Add(Me.chkParShow)
        Me._tabOutput_TabPage0.Controls.Add(Me.chkParStyAdd)
        Me._tabOutput_TabPage0.Location = New System.Drawing.Point(4, 4)
        Me._tabOutput_TabPage0.Name = "_tabOutput_TabPage0"
        Me._tabOutput_TabPage0.Size = New System.Drawing.Size(377, 300)
        Me._tabOutput_TabPage0.TabIndex = 0
        Me._tabOutput_TabPage0.Text = "Aufbau des Ausgabe-&Formats§§§§"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(248, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Position in der Zeile:§§§§"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLinLine_5
        '
        Me._lblLinLine_5.BackColor = System.Drawing.SystemColors.ControlText
        Me._lblLinLine_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinLine_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinLine_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinLine.SetIndex(Me._lblLinLine_5, CType(5, Short))
        Me._lblLinLine_5.Location = New System.Drawing.Point(248, 144)
        Me._lblLinLine_5.Name = "_lblLinLine_5"
        Me._lblLinLine_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinLine_5.Size = New System.Drawing.Size(1, 105)
        Me._lblLinLine_5.TabIndex = 65
        '
        '_txtLinPMP_0
        '
        Me._txtLinPMP_0.AcceptsReturn = True
        Me._txtLinPMP_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtLinPMP_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtLinPMP_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLinPMP_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtLinPMP_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLinPMP.SetIndex(Me._txtLinPMP_0, CType(0, Short))
        Me._txtLinPMP_0.Location = New System.Drawing.Point(224, 34)
        Me._txtLinPMP_0.MaxLength = 0
        Me._txtLinPMP_0.Name = "_txtLinPMP_0"
        Me._txtLinPMP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLinPMP_0.Size = New System.Drawing.Size(137, 13)
        Me._txtLinPMP_0.TabIndex = 20
        '
        'hsbPar
        '
        Me.hsbPar.Cursor = System.Windows.Forms.Cursors.Default
        Me.hsbPar.LargeChange = 1
        Me.hsbPar.Location = New System.Drawing.Point(24, 284)
        Me.hsbPar.Maximum = 1
        Me.hsbPar.Minimum = 1
        Me.hsbPar.Name = "hsbPar"
        Me.hsbPar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hsbPar.Size = New System.Drawing.Size(169, 15)
        Me.hsbPar.TabIndex = 45
        Me.hsbPar.TabStop = True
        Me.hsbPar.Value = 1
        '
        'cmdParLeft
        '
        Me.cmdParLeft.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParLeft.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParLeft.Location = New System.Drawing.Point(256, 146)
        Me.cmdParLeft.Name = "cmdParLeft"
        Me.cmdParLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParLeft.Size = New System.Drawing.Size(105, 21)
        Me.cmdParLeft.TabIndex = 38
        Me.cmdParLeft.Text = "<-- Nach links§§§§"
        Me.cmdParLeft.UseVisualStyleBackColor = False
        '
        'txtParTo
        '
        Me.txtParTo.AcceptsReturn = True
        Me.txtParTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtParTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtParTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParTo.Location = New System.Drawing.Point(208, 206)
        Me.txtParTo.MaxLength = 0
        Me.txtParTo.Name = "txtParTo"
        Me.txtParTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParTo.Size = New System.Drawing.Size(33, 13)
        Me.txtParTo.TabIndex = 34
        '
        'txtElem
        '
        Me.txtElem.AcceptsReturn = True
        Me.txtElem.BackColor = System.Drawing.SystemColors.Window
        Me.txtElem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtElem.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtElem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtElem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtElem.Location = New System.Drawing.Point(120, 206)
        Me.txtElem.MaxLength = 0
        Me.txtElem.Name = "txtElem"
        Me.txtElem.ReadOnly = True
        Me.txtElem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtElem.Size = New System.Drawing.Size(87, 13)
        Me.txtElem.TabIndex = 33
        Me.txtElem.TabStop = False
        '
        'cboElem
        '
        Me.cboElem.BackColor = System.Drawing.SystemColors.Window
        Me.cboElem.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboElem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboElem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboElem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboElem.FormattingEnabled = True
        Me.cboElem.Location = New System.Drawing.Point(120, 165)
        Me.cboElem.Name = "cboElem"
        Me.cboElem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboElem.Size = New System.Drawing.Size(89, 22)
        Me.cboElem.TabIndex = 28
        '
        'txtParFrom
        '
        Me.txtParFrom.AcceptsReturn = True
        Me.txtParFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtParFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtParFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParFrom.Location = New System.Drawing.Point(208, 166)
        Me.txtParFrom.MaxLength = 0
        Me.txtParFrom.Name = "txtParFrom"
        Me.txtParFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParFrom.Size = New System.Drawing.Size(33, 13)
        Me.txtParFrom.TabIndex = 29
        '
        '_txtParPMP_2
        '
        Me._txtParPMP_2.AcceptsReturn = True
        Me._txtParPMP_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtParPMP_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtParPMP_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParPMP_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParPMP_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParPMP.SetIndex(Me._txtParPMP_2, CType(2, Short))
        Me._txtParPMP_2.Location = New System.Drawing.Point(120, 226)
        Me._txtParPMP_2.MaxLength = 0
        Me._txtParPMP_2.Name = "_txtParPMP_2"
        Me._txtParPMP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParPMP_2.Size = New System.Drawing.Size(121, 13)
        Me._txtParPMP_2.TabIndex = 36
        '
        '_txtParPMP_1
        '
        Me._txtParPMP_1.AcceptsReturn = True
        Me._txtParPMP_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtParPMP_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtParPMP_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParPMP_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParPMP_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParPMP.SetIndex(Me._txtParPMP_1, CType(1, Short))
        Me._txtParPMP_1.Location = New System.Drawing.Point(120, 186)
        Me._txtParPMP_1.MaxLength = 0
        Me._txtParPMP_1.Name = "_txtParPMP_1"
        Me._txtParPMP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParPMP_1.Size = New System.Drawing.Size(121, 13)
        Me._txtParPMP_1.TabIndex = 31
        '
        '_txtParPMP_0
        '
        Me._txtParPMP_0.AcceptsReturn = True
        Me._txtParPMP_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtParPMP_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtParPMP_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParPMP_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParPMP_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParPMP.SetIndex(Me._txtParPMP_0, CType(0, Short))
        Me._txtParPMP_0.Location = New System.Drawing.Point(120, 146)
        Me._txtParPMP_0.MaxLength = 0
        Me._txtParPMP_0.Name = "_txtParPMP_0"
        Me._txtParPMP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParPMP_0.Size = New System.Drawing.Size(121, 13)
        Me._txtParPMP_0.TabIndex = 26
        '
        'cmdParPrev
        '
        Me.cmdParPrev.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParPrev.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParPrev.Location = New System.Drawing.Point(200, 282)
        Me.cmdParPrev.Name = "cmdParPrev"
        Me.cmdParPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParPrev.Size = New System.Drawing.Size(81, 19)
        Me.cmdParPrev.TabIndex = 46
        Me.cmdParPrev.Text = "&Voriger§§§§"
        Me.cmdParPrev.UseVisualStyleBackColor = False
        '
        'cmdParRight
        '
        Me.cmdParRight.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParRight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParRight.Location = New System.Drawing.Point(256, 166)
        Me.cmdParRight.Name = "cmdParRight"
        Me.cmdParRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParRight.Size = New System.Drawing.Size(105, 21)
        Me.cmdParRight.TabIndex = 39
        Me.cmdParRight.Text = "Nach rechts -->§§§§"
        Me.cmdParRight.UseVisualStyleBackColor = False
        '
        'cmdParDel
        '
        Me.cmdParDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParDel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParDel.Location = New System.Drawing.Point(256, 186)
        Me.cmdParDel.Name = "cmdParDel"
        Me.cmdParDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParDel.Size = New System.Drawing.Size(105, 21)
        Me.cmdParDel.TabIndex = 40
        Me.cmdParDel.Text = "Löschen§§§§"
        Me.cmdParDel.UseVisualStyleBackColor = False
        '
        'cmdParInsLeft
        '
        Me.cmdParInsLeft.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParInsLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParInsLeft.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParInsLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParInsLeft.Location = New System.Drawing.Point(256, 206)
        Me.cmdParInsLeft.Name = "cmdParInsLeft"
        Me.cmdParInsLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParInsLeft.Size = New System.Drawing.Size(105, 21)
        Me.cmdParInsLeft.TabIndex = 41
        Me.cmdParInsLeft.Text = "Links &einfügen§§§§"
        Me.cmdParInsLeft.UseVisualStyleBackColor = False
        '
        'cmdParNext
        '
        Me.cmdParNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParNext.Location = New System.Drawing.Point(280, 282)
        Me.cmdParNext.Name = "cmdParNext"
        Me.cmdParNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParNext.Size = New System.Drawing.Size(81, 19)
        Me.cmdParNext.TabIndex = 47
        Me.cmdParNext.Text = "&Nächster§§§§"
        Me.cmdParNext.UseVisualStyleBackColor = False
        '
        'cmdParInsRight
        '
        Me.cmdParInsRight.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParInsRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParInsRight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParInsRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParInsRight.Location = New System.Drawing.Point(256, 226)
        Me.cmdParInsRight.Name = "cmdParInsRight"
        Me.cmdParInsRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParInsRight.Size = New System.Drawing.Size(105, 21)
        Me.cmdParInsRight.TabIndex = 42
        Me.cmdParInsRight.Text = "&Rechts einfügen§§§§"
        Me.cmdParInsRight.UseVisualStyleBackColor = False
        '
        'cboTakeOver
        '
        Me.cboTakeOver.BackColor = System.Drawing.SystemColors.Window
        Me.cboTakeOver.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTakeOver.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTakeOver.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTakeOver.FormattingEnabled = True
        Me.cboTakeOver.Location = New System.Drawing.Point(224, 8)
        Me.cboTakeOver.Name = "cboTakeOver"
        Me.cboTakeOver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTakeOver.Size = New System.Drawing.Size(137, 22)
        Me.cboTakeOver.TabIndex = 18
        Me.cboTakeOver.Text = "übernehmen von...§§§§"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Aktuelle Format-Zeile:§§§§"
        '
        '_lblLinPMP_2
        '
        Me._lblLinPMP_2.AutoSize = True
        Me._lblLinPMP_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinPMP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinPMP_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinPMP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinPMP.SetIndex(Me._lblLinPMP_2, CType(2, Short))
        Me._lblLinPMP_2.Location = New System.Drawing.Point(24, 74)
        Me._lblLinPMP_2.Name = "_lblLinPMP_2"
        Me._lblLinPMP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinPMP_2.Size = New System.Drawing.Size(207, 14)
        Me._lblLinPMP_2.TabIndex = 22
        Me._lblLinPMP_2.Text = "Zeichen nach dem letzten Abschnitt:§§§§"
        '
        '_lblLinPMP_1
        '
        Me._lblLinPMP_1.AutoSize = True
        Me._lblLinPMP_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinPMP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinPMP_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinPMP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinPMP.SetIndex(Me._lblLinPMP_1, CType(1, Short))
        Me._lblLinPMP_1.Location = New System.Drawing.Point(24, 54)
        Me._lblLinPMP_1.Name = "_lblLinPMP_1"
        Me._lblLinPMP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinPMP_1.Size = New System.Drawing.Size(185, 14)
        Me._lblLinPMP_1.TabIndex = 21
        Me._lblLinPMP_1.Text = "Zeichen zwischen Abschnitten:§§§§"
        '
        '_lblLinPMP_0
        '
        Me._lblLinPMP_0.AutoSize = True
        Me._lblLinPMP_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLinPMP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinPMP_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinPMP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinPMP.SetIndex(Me._lblLinPMP_0, CType(0, Short))
        Me._lblLinPMP_0.Location = New System.Drawing.Point(24, 34)
        Me._lblLinPMP_0.Name = "_lblLinPMP_0"
        Me._lblLinPMP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinPMP_0.Size = New System.Drawing.Size(198, 14)
        Me._lblLinPMP_0.TabIndex = 19
        Me._lblLinPMP_0.Text = "Zeichen vor dem ersten Abschnitt:§§§§"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(192, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Abschnitt in dieser Zeile:§§§§"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(107, 14)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Letztes Element§§§§"
        '
        'lblParElem
        '
        Me.lblParElem.AutoSize = True
        Me.lblParElem.BackColor = System.Drawing.SystemColors.Control
        Me.lblParElem.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParElem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParElem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParElem.Location = New System.Drawing.Point(24, 166)
        Me.lblParElem.Name = "lblParElem"
        Me.lblParElem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParElem.Size = New System.Drawing.Size(102, 14)
        Me.lblParElem.TabIndex = 27
        Me.lblParElem.Text = "Erstes Element§§§§"
        '
        '_lblParPMP_2
        '
        Me._lblParPMP_2.AutoSize = True
        Me._lblParPMP_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblParPMP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParPMP_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParPMP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParPMP.SetIndex(Me._lblParPMP_2, CType(2, Short))
        Me._lblParPMP_2.Location = New System.Drawing.Point(24, 226)
        Me._lblParPMP_2.Name = "_lblParPMP_2"
        Me._lblParPMP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParPMP_2.Size = New System.Drawing.Size(113, 14)
        Me._lblParPMP_2.TabIndex = 35
        Me._lblParPMP_2.Text = "Zeichen nachher§§§§"
        '
        '_lblParPMP_1
        '
        Me._lblParPMP_1.AutoSize = True
        Me._lblParPMP_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblParPMP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParPMP_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParPMP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParPMP.SetIndex(Me._lblParPMP_1, CType(1, Short))
        Me._lblParPMP_1.Location = New System.Drawing.Point(24, 186)
        Me._lblParPMP_1.Name = "_lblParPMP_1"
        Me._lblParPMP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParPMP_1.Size = New System.Drawing.Size(118, 14)
        Me._lblParPMP_1.TabIndex = 30
        Me._lblParPMP_1.Text = "Zwischenzeichen§§§§"
        '
        '_lblParPMP_0
        '
        Me._lblParPMP_0.AutoSize = True
        Me._lblParPMP_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblParPMP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParPMP_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParPMP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParPMP.SetIndex(Me._lblParPMP_0, CType(0, Short))
        Me._lblParPMP_0.Location = New System.Drawing.Point(24, 146)
        Me._lblParPMP_0.Name = "_lblParPMP_0"
        Me._lblParPMP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParPMP_0.Size = New System.Drawing.Size(105, 14)
        Me._lblParPMP_0.TabIndex = 25
        Me._lblParPMP_0.Text = "Zeichen vorher§§§§"
        '
        'chkLinShow
        '
        Me.chkLinShow.AutoSize = True
        Me.chkLinShow.BackColor = System.Drawing.SystemColors.Control
        Me.chkLinShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLinShow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLinShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLinShow.Location = New System.Drawing.Point(24, 94)
        Me.chkLinShow.Name = "chkLinShow"
        Me.chkLinShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLinShow.Size = New System.Drawing.Size(349, 18)
        Me.chkLinShow.TabIndex = 23
        Me.chkLinShow.Text = "Diese Zeichen auch ausgeben, wenn es keine Abschnitte gibt§§§§"
        Me.chkLinShow.UseVisualStyleBackColor = False
        '
        'chkParShow
        '
        Me.chkParShow.AutoSize = True
        Me.chkParShow.BackColor = System.Drawing.SystemColors.Control
        Me.chkParShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkParShow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkParShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkParShow.Location = New System.Drawing.Point(24, 248)
        Me.chkParShow.Name = "chkParShow"
        Me.chkParShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkParShow.Size = New System.Drawing.Size(340, 18)
        Me.chkParShow.TabIndex = 43
        Me.chkParShow.Text = "Diese Zeichen auch ausgeben, wenn es keine Elemente gibt§§§§"
        Me.chkParShow.UseVisualStyleBackColor = False
        '
        'chkParStyAdd
        '
        Me.chkParStyAdd.AutoSize = True
        Me.chkParStyAdd.BackColor = System.Drawing.SystemColors.Control
        Me.chkParStyAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkParStyAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkParStyAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkParStyAdd.Location = New System.Drawing.Point(24, 264)
        Me.chkParStyAdd.Name = "chkParStyAdd"
        Me.chkParStyAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkParStyAdd.Size = New System.Drawing.Size(281, 18)
        Me.chkParStyAdd.TabIndex = 44
        Me.chkParStyAdd.Text = "Schriftstil-Maske für diese Elemente verwenden§§§§"
        Me.chkParStyAdd.UseVisualStyleBackColor = False
        '
        '_tabOutput_TabPage1
        '
        Me._tabOutput_TabPage1.Controls.Add(Me.cboGapCont)
        Me._tabOutput_TabPage1.Controls.Add(Me.cboGapStyle)
        Me._tabOutput_TabPage1.Controls.Add(Me.cboMedStyle)
        Me._tabOutput_TabPage1.Controls.Add(Me.txtNewSort)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkMedStyAdd)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkGapStyAdd)
        Me._tabOutput_TabPage1.Controls.Add(Me._txtGapPMP_0)
        Me._tabOutput_TabPage1.Controls.Add(Me._txtGapPMP_2)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkMedAtBeginning)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkReplaceSort)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkSortShow)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkGapShow)
        Me._tabOutput_TabPage1.Controls.Add(Me.chkMedShow)
        Me._tabOutput_TabPage1.Controls.Add(Me.Label6)
        Me._tabOutput_TabPage1.Controls.Add(Me.lblGapCont)
        Me._tabOutput_TabPage1.Controls.Add(Me.lblGapStyle)
        Me._tabOutput_TabPage1.Controls.Add(Me._lblGapPMP_0)
        Me._tabOutput_TabPage1.Location = New System.Drawing.Point(4, 4)
        Me._tabOutput_TabPage1.Name = "_tabOutput_TabPage1"
        Me._tabOutput_TabPage1.Size = New System.Drawing.Size(377, 300)
        Me._tabOutput_TabPage1.TabIndex = 1
        Me._tabOutput_TabPage1.Text = "&Lücken und Media§§§§"
        '
        'cboGapCont
        '
        Me.cboGapCont.BackColor = System.Drawing.SystemColors.Window
        Me.cboGapCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGapCont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGapCont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGapCont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGapCont.FormattingEnabled = True
        Me.cboGapCont.Location = New System.Drawing.Point(192, 56)
        Me.cboGapCont.Name = "cboGapCont"
        Me.cboGapCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGapCont.Size = New System.Drawing.Size(180, 22)
        Me.cboGapCont.TabIndex = 53
        '
        'cboGapStyle
        '
        Me.cboGapStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboGapStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGapStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGapStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGapStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGapStyle.FormattingEnabled = True
        Me.cboGapStyle.Location = New System.Drawing.Point(192, 80)
        Me.cboGapStyle.Name = "cboGapStyle"
        Me.cboGapStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGapStyle.Size = New System.Drawing.Size(180, 22)
        Me.cboGapStyle.TabIndex = 55
        '
        'cboMedStyle
        '
        Me.cboMedStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboMedStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMedStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMedStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMedStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMedStyle.FormattingEnabled = True
        Me.cboMedStyle.Location = New System.Drawing.Point(192, 152)
        Me.cboMedStyle.Name = "cboMedStyle"
        Me.cboMedStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMedStyle.Size = New System.Drawing.Size(180, 22)
        Me.cboMedStyle.TabIndex = 59
        '
        'txtNewSort
        '
        Me.txtNewSort.AcceptsReturn = True
        Me.txtNewSort.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewSort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNewSort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNewSort.Location = New System.Drawing.Point(184, 248)
        Me.txtNewSort.MaxLength = 0
        Me.txtNewSort.Name = "txtNewSort"
        Me.txtNewSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNewSort.Size = New System.Drawing.Size(177, 20)
        Me.txtNewSort.TabIndex = 63
        '
        'chkMedStyAdd
        '
        Me.chkMedStyAdd.AutoSize = True
        Me.chkMedStyAdd.BackColor = System.Drawing.SystemColors.Control
        Me.chkMedStyAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMedStyAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMedStyAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMedStyAdd.Location = New System.Drawing.Point(192, 128)
        Me.chkMedStyAdd.Name = "chkMedStyAdd"
        Me.chkMedStyAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMedStyAdd.Size = New System.Drawing.Size(216, 20)
        Me.chkMedStyAdd.TabIndex = 57
        Me.chkMedStyAdd.Text = "Schriftstil-Maske verwenden§§§§"
        Me.chkMedStyAdd.UseVisualStyleBackColor = False
        '
        'chkGapStyAdd
        '
        Me.chkGapStyAdd.AutoSize = True
        Me.chkGapStyAdd.BackColor = System.Drawing.SystemColors.Control
        Me.chkGapStyAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGapStyAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGapStyAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGapStyAdd.Location = New System.Drawing.Point(192, 8)
        Me.chkGapStyAdd.Name = "chkGapStyAdd"
        Me.chkGapStyAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGapStyAdd.Size = New System.Drawing.Size(216, 20)
        Me.chkGapStyAdd.TabIndex = 49
        Me.chkGapStyAdd.Text = "Schriftstil-Maske verwenden§§§§"
        Me.chkGapStyAdd.UseVisualStyleBackColor = False
        '
        '_txtGapPMP_0
        '
        Me._txtGapPMP_0.AcceptsReturn = True
        Me._txtGapPMP_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtGapPMP_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtGapPMP_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGapPMP_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGapPMP.SetIndex(Me._txtGapPMP_0, CType(0, Short))
        Me._txtGapPMP_0.Location = New System.Drawing.Point(192, 32)
        Me._txtGapPMP_0.MaxLength = 0
        Me._txtGapPMP_0.Name = "_txtGapPMP_0"
        Me._txtGapPMP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtGapPMP_0.Size = New System.Drawing.Size(86, 20)
        Me._txtGapPMP_0.TabIndex = 51
        '
        '_txtGapPMP_2
        '
        Me._txtGapPMP_2.AcceptsReturn = True
        Me._txtGapPMP_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtGapPMP_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtGapPMP_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtGapPMP_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGapPMP.SetIndex(Me._txtGapPMP_2, CType(2, Short))
        Me._txtGapPMP_2.Location = New System.Drawing.Point(278, 32)
        Me._txtGapPMP_2.MaxLength = 0
        Me._txtGapPMP_2.Name = "_txtGapPMP_2"
        Me._txtGapPMP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtGapPMP_2.Size = New System.Drawing.Size(94, 20)
        Me._txtGapPMP_2.TabIndex = 64
        '
        'chkMedAtBeginning
        '
        Me.chkMedAtBeginning.AutoSize = True
        Me.chkMedAtBeginning.BackColor = System.Drawing.SystemColors.Control
        Me.chkMedAtBeginning.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMedAtBeginning.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMedAtBeginning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMedAtBeginning.Location = New System.Drawing.Point(32, 176)
        Me.chkMedAtBeginning.Name = "chkMedAtBeginning"
        Me.chkMedAtBeginning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMedAtBeginning.Size = New System.Drawing.Size(207, 20)
        Me.chkMedAtBeginning.TabIndex = 60
        Me.chkMedAtBeginning.Text = "Vor dem zugehörigen Text§§§§"
        Me.chkMedAtBeginning.UseVisualStyleBackColor = False
        '
        'chkReplaceSort
        '
        Me.chkReplaceSort.AutoSize = True
        Me.chkReplaceSort.BackColor = System.Drawing.SystemColors.Control
        Me.chkReplaceSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReplaceSort.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReplaceSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReplaceSort.Location = New System.Drawing.Point(32, 248)
        Me.chkReplaceSort.Name = "chkReplaceSort"
        Me.chkReplaceSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkReplaceSort.Size = New System.Drawing.Size(176, 20)
        Me.chkReplaceSort.TabIndex = 62
        Me.chkReplaceSort.Text = "Durch Text ersetzen:§§§§"
        Me.chkReplaceSort.UseVisualStyleBackColor = False
        '
        'chkSortShow
        '
        Me.chkSortShow.AutoSize = True
        Me.chkSortShow.BackColor = System.Drawing.SystemColors.Control
        Me.chkSortShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSortShow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSortShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSortShow.Location = New System.Drawing.Point(8, 224)
        Me.chkSortShow.Name = "chkSortShow"
        Me.chkSortShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSortShow.Size = New System.Drawing.Size(201, 20)
        Me.chkSortShow.TabIndex = 61
        Me.chkSortShow.Text = "&Sortiermarke anzeigen§§§§"
        Me.chkSortShow.UseVisualStyleBackColor = False
        '
        'chkGapShow
        '
        Me.chkGapShow.AutoSize = True
        Me.chkGapShow.BackColor = System.Drawing.SystemColors.Control
        Me.chkGapShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGapShow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGapShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGapShow.Location = New System.Drawing.Point(8, 8)
        Me.chkGapShow.Name = "chkGapShow"
        Me.chkGapShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGapShow.Size = New System.Drawing.Size(168, 20)
        Me.chkGapShow.TabIndex = 48
        Me.chkGapShow.Text = "L&ücken anzeigen:§§§§"
        Me.chkGapShow.UseVisualStyleBackColor = False
        '
        'chkMedShow
        '
        Me.chkMedShow.AutoSize = True
        Me.chkMedShow.BackColor = System.Drawing.SystemColors.Control
        Me.chkMedShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMedShow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMedShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMedShow.Location = New System.Drawing.Point(8, 128)
        Me.chkMedShow.Name = "chkMedShow"
        Me.chkMedShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMedShow.Size = New System.Drawing.Size(161, 20)
        Me.chkMedShow.TabIndex = 56
        Me.chkMedShow.Text = "&Media anzeigen:§§§§"
        Me.chkMedShow.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 16)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Darstellung:§§§§"
        '
        'lblGapCont
        '
        Me.lblGapCont.AutoSize = True
        Me.lblGapCont.BackColor = System.Drawing.SystemColors.Control
        Me.lblGapCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGapCont.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapCont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGapCont.Location = New System.Drawing.Point(32, 56)
        Me.lblGapCont.Name = "lblGapCont"
        Me.lblGapCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGapCont.Size = New System.Drawing.Size(139, 16)
        Me.lblGapCont.TabIndex = 52
        Me.lblGapCont.Text = "Inhalt der Lücken:§§§§"
        '
        'lblGapStyle
        '
        Me.lblGapStyle.AutoSize = True
        Me.lblGapStyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblGapStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGapStyle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGapStyle.Location = New System.Drawing.Point(32, 80)
        Me.lblGapStyle.Name = "lblGapStyle"
        Me.lblGapStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGapStyle.Size = New System.Drawing.Size(173, 16)
        Me.lblGapStyle.TabIndex = 54
        Me.lblGapStyle.Text = "Darstellung der Lücken:§§§§"
        '
        '_lblGapPMP_0
        '
        Me._lblGapPMP_0.AutoSize = True
        Me._lblGapPMP_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblGapPMP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGapPMP_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGapPMP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGapPMP.SetIndex(Me._lblGapPMP_0, CType(0, Short))
        Me._lblGapPMP_0.Location = New System.Drawing.Point(32, 32)
        Me._lblGapPMP_0.Name = "_lblGapPMP_0"
        Me._lblGapPMP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGapPMP_0.Size = New System.Drawing.Size(181, 16)
        Me._lblGapPMP_0.TabIndex = 50
        Me._lblGapPMP_0.Text = "Zeichen vorher / nachher:§§§§"
        '
        'picPreview
        '
        Me.picPreview.BackColor = System.Drawing.SystemColors.Window
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPreview.Location = New System.Drawing.Point(392, 168)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPreview.Size = New System.Drawing.Size(241, 241)
        Me.picPreview.TabIndex = 12
        Me.picPreview.TabStop = False
        '
        'cboName
        '
        Me.cboName.BackColor = System.Drawing.SystemColors.Control
        Me.cboName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboName.FormattingEnabled = True
        Me.cboName.Location = New System.Drawing.Point(160, 8)
        Me.cboName.Name = "cboName"
        Me.cboName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboName.Size = New System.Drawing.Size(377, 22)
        Me.cboName.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdCancel.Location = New System.Drawing.Point(392, 424)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(113, 25)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "&Abbrechen§§§§"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdOK.Location = New System.Drawing.Point(512, 424)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(121, 25)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Text = "&OK§§§§"
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Visible = False
        '
        '_lblLin_4
        '
        Me._lblLin_4.AutoSize = True
        Me._lblLin_4.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblLin_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLin_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLin_4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLin.SetIndex(Me._lblLin_4, CType(4, Short))
        Me._lblLin_4.Location = New System.Drawing.Point(16, 114)
        Me._lblLin_4.Name = "_lblLin_4"
        Me._lblLin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLin_4.Size = New System.Drawing.Size(132, 16)
        Me._lblLin_4.TabIndex = 9
        Me._lblLin_4.Text = "Media-Verweise:§§§§"
        '
        '_lblLin_3
        '
        Me._lblLin_3.AutoSize = True
        Me._lblLin_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblLin_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLin_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLin_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLin.SetIndex(Me._lblLin_3, CType(3, Short))
        Me._lblLin_3.Location = New System.Drawing.Point(16, 94)
        Me._lblLin_3.Name = "_lblLin_3"
        Me._lblLin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLin_3.Size = New System.Drawing.Size(143, 16)
        Me._lblLin_3.TabIndex = 8
        Me._lblLin_3.Text = "Zusatz zu Lücken:§§§§"
        '
        '_lblLin_2
        '
        Me._lblLin_2.AutoSize = True
        Me._lblLin_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblLin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLin_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLin_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLin.SetIndex(Me._lblLin_2, CType(2, Short))
        Me._lblLin_2.Location = New System.Drawing.Point(16, 74)
        Me._lblLin_2.Name = "_lblLin_2"
        Me._lblLin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLin_2.Size = New System.Drawing.Size(142, 16)
        Me._lblLin_2.TabIndex = 7
        Me._lblLin_2.Text = "Zusatz zu Sätzen:§§§§"
        '
        '_lblLin_1
        '
        Me._lblLin_1.AutoSize = True
        Me._lblLin_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblLin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLin_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLin_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLin.SetIndex(Me._lblLin_1, CType(1, Short))
        Me._lblLin_1.Location = New System.Drawing.Point(16, 54)
        Me._lblLin_1.Name = "_lblLin_1"
        Me._lblLin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLin_1.Size = New System.Drawing.Size(155, 16)
        Me._lblLin_1.TabIndex = 6
        Me._lblLin_1.Text = "Zusatz zu Vokabeln:§§§§"
        '
        '_lblLin_0
        '
        Me._lblLin_0.AutoSize = True
        Me._lblLin_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblLin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLin_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLin_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblLin.SetIndex(Me._lblLin_0, CType(0, Short))
        Me._lblLin_0.Location = New System.Drawing.Point(16, 34)
        Me._lblLin_0.Name = "_lblLin_0"
        Me._lblLin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLin_0.Size = New System.Drawing.Size(91, 16)
        Me._lblLin_0.TabIndex = 4
        Me._lblLin_0.Text = "Hauptteil:§§§§"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(158, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name des Formats:§§§§"
        '
        'frmOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.ClientSize = New System.Drawing.Size(640, 461)
        Me.Controls.Add(Me.vsbPreview)
        Me.Controls.Add(Me.chkAutoPreview)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me._txtLin_0)
        Me.Controls.Add(Me.cmdDelFormat)
        Me.Controls.Add(Me.cmdAddFormat)
        Me.Controls.Add(Me.tabOutput)
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.cboName)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._lblLin_4)
        Me.Controls.Add(Me._lblLin_3)
        Me.Controls.Add(Me._lblLin_2)
        Me.Controls.Add(Me._lblLin_1)
        Me.Controls.Add(Me._lblLin_0)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Location = New System.Drawing.Point(-4, -4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOutput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ausgabeformate bearbeiten§§§§"
        Me.tabOutput.ResumeLayout(False)
        Me._tabOutput_TabPage0.ResumeLayout(False)
        Me._tabOutput_TabPage0.PerformLayout()
        Me._tabOutput_TabPage1.ResumeLayout(False)
        Me._tabOutput_TabPage1.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGapPMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLinLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLinPMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblParPMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGapPMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLinPMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParPMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
