<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZWavTrim
#Region "Vom Windows Form Designer generierter Code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lstNameList As System.Windows.Forms.ListBox
    Public WithEvents picOscillation As System.Windows.Forms.PictureBox
    Public WithEvents _lblInfo_0 As System.Windows.Forms.Label
    Public WithEvents lblError As System.Windows.Forms.Label
    Public WithEvents chkUseAudioRec As System.Windows.Forms.CheckBox
    Public WithEvents chkWavFileText As System.Windows.Forms.CheckBox
    Public WithEvents chkSetTo10 As System.Windows.Forms.CheckBox
    Public WithEvents chkCopyOthers As System.Windows.Forms.CheckBox
    Public WithEvents chkSubFolders As System.Windows.Forms.CheckBox
    Public WithEvents txtError As System.Windows.Forms.TextBox
    Public WithEvents tabWav As System.Windows.Forms.TabControl
    Public WithEvents txtDateTime As System.Windows.Forms.TextBox
    Public WithEvents chkSetFileDate As System.Windows.Forms.CheckBox
    Public WithEvents txtTitle As System.Windows.Forms.TextBox
    Public WithEvents txtArtist As System.Windows.Forms.TextBox
    Public WithEvents txtComment As System.Windows.Forms.TextBox
    Public WithEvents txtSoftware As System.Windows.Forms.TextBox
    Public WithEvents drvDest As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents dirDest As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents filDest As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents txtCopyright As System.Windows.Forms.TextBox
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents filSrc As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents dirSrc As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents drvSrc As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblArtist As System.Windows.Forms.Label
    Public WithEvents lblComment As System.Windows.Forms.Label
    Public WithEvents lblSoftware As System.Windows.Forms.Label
    Public WithEvents lblDest As System.Windows.Forms.Label
    Public WithEvents lblSrc As System.Windows.Forms.Label
    Public WithEvents lblFolder As System.Windows.Forms.Label
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents lblInfo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents _tpgWav_0 As System.Windows.Forms.TabPage
	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
	'Sie kann mit dem Windows Form-Designer modifiziert werden.
	'Die Modifikation mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstNameList = New System.Windows.Forms.ListBox
        Me.picOscillation = New System.Windows.Forms.PictureBox
        Me.tabWav = New System.Windows.Forms.TabControl
        Me._tpgWav_0 = New System.Windows.Forms.TabPage
        Me._lblInfo_0 = New System.Windows.Forms.Label
        Me.lblError = New System.Windows.Forms.Label
        Me.chkUseAudioRec = New System.Windows.Forms.CheckBox
        Me.chkWavFileText = New System.Windows.Forms.CheckBox
        Me.chkSetTo10 = New System.Windows.Forms.CheckBox
        Me.chkCopyOthers = New System.Windows.Forms.CheckBox
        Me.chkSubFolders = New System.Windows.Forms.CheckBox
        Me.txtError = New System.Windows.Forms.TextBox
        Me.txtDateTime = New System.Windows.Forms.TextBox
        Me.chkSetFileDate = New System.Windows.Forms.CheckBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.txtArtist = New System.Windows.Forms.TextBox
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.txtSoftware = New System.Windows.Forms.TextBox
        Me.drvDest = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.dirDest = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.filDest = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.txtCopyright = New System.Windows.Forms.TextBox
        Me.cmdStart = New System.Windows.Forms.Button
        Me.filSrc = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.dirSrc = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox
        Me.drvSrc = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblArtist = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.lblSoftware = New System.Windows.Forms.Label
        Me.lblDest = New System.Windows.Forms.Label
        Me.lblSrc = New System.Windows.Forms.Label
        Me.lblFolder = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.lblInfo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        CType(Me.picOscillation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWav.SuspendLayout()
        Me._tpgWav_0.SuspendLayout()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstNameList
        '
        Me.lstNameList.BackColor = System.Drawing.SystemColors.Window
        Me.lstNameList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstNameList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNameList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstNameList.ItemHeight = 14
        Me.lstNameList.Location = New System.Drawing.Point(744, 8)
        Me.lstNameList.Name = "lstNameList"
        Me.lstNameList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstNameList.Size = New System.Drawing.Size(257, 578)
        Me.lstNameList.TabIndex = 34
        '
        'picOscillation
        '
        Me.picOscillation.BackColor = System.Drawing.SystemColors.Window
        Me.picOscillation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picOscillation.Cursor = System.Windows.Forms.Cursors.Default
        Me.picOscillation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOscillation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOscillation.Location = New System.Drawing.Point(16, 592)
        Me.picOscillation.Name = "picOscillation"
        Me.picOscillation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picOscillation.Size = New System.Drawing.Size(985, 137)
        Me.picOscillation.TabIndex = 33
        Me.picOscillation.TabStop = False
        '
        'tabWav
        '
        Me.tabWav.Controls.Add(Me._tpgWav_0)
        Me.tabWav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabWav.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabWav.Location = New System.Drawing.Point(344, 16)
        Me.tabWav.Name = "tabWav"
        Me.tabWav.SelectedIndex = 0
        Me.tabWav.Size = New System.Drawing.Size(385, 377)
        Me.tabWav.TabIndex = 23
        '
        '_tpgWav_0
        '
        Me._tpgWav_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._tpgWav_0.Controls.Add(Me._lblInfo_0)
        Me._tpgWav_0.Controls.Add(Me.lblError)
        Me._tpgWav_0.Controls.Add(Me.chkUseAudioRec)
        Me._tpgWav_0.Controls.Add(Me.chkWavFileText)
        Me._tpgWav_0.Controls.Add(Me.chkSetTo10)
        Me._tpgWav_0.Controls.Add(Me.chkCopyOthers)
        Me._tpgWav_0.Controls.Add(Me.chkSubFolders)
        Me._tpgWav_0.Controls.Add(Me.txtError)
        Me._tpgWav_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._tpgWav_0.Location = New System.Drawing.Point(4, 22)
        Me._tpgWav_0.Name = "_tpgWav_0"
        Me._tpgWav_0.Size = New System.Drawing.Size(377, 351)
        Me._tpgWav_0.TabIndex = 0
        Me._tpgWav_0.Text = "Langenscheidt§§§§"
        '
        '_lblInfo_0
        '
        Me._lblInfo_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._lblInfo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInfo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblInfo.SetIndex(Me._lblInfo_0, CType(0, Short))
        Me._lblInfo_0.Location = New System.Drawing.Point(8, 8)
        Me._lblInfo_0.Name = "_lblInfo_0"
        Me._lblInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInfo_0.Size = New System.Drawing.Size(369, 97)
        Me._lblInfo_0.TabIndex = 24
        Me._lblInfo_0.Text = "#"
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblError.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblError.Location = New System.Drawing.Point(8, 224)
        Me.lblError.Name = "lblError"
        Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblError.Size = New System.Drawing.Size(64, 14)
        Me.lblError.TabIndex = 32
        Me.lblError.Text = "Fehler:§§§§"
        '
        'chkUseAudioRec
        '
        Me.chkUseAudioRec.AutoSize = True
        Me.chkUseAudioRec.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkUseAudioRec.Checked = True
        Me.chkUseAudioRec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseAudioRec.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseAudioRec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseAudioRec.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkUseAudioRec.Location = New System.Drawing.Point(8, 168)
        Me.chkUseAudioRec.Name = "chkUseAudioRec"
        Me.chkUseAudioRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseAudioRec.Size = New System.Drawing.Size(294, 18)
        Me.chkUseAudioRec.TabIndex = 28
        Me.chkUseAudioRec.Text = "Dateien -> ADPCM 44.100 Hz, 4 Bit, Mono wandeln§§§§"
        Me.chkUseAudioRec.UseVisualStyleBackColor = False
        '
        'chkWavFileText
        '
        Me.chkWavFileText.AutoSize = True
        Me.chkWavFileText.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkWavFileText.Checked = True
        Me.chkWavFileText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWavFileText.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWavFileText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWavFileText.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkWavFileText.Location = New System.Drawing.Point(8, 184)
        Me.chkWavFileText.Name = "chkWavFileText"
        Me.chkWavFileText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWavFileText.Size = New System.Drawing.Size(286, 18)
        Me.chkWavFileText.TabIndex = 29
        Me.chkWavFileText.Text = "Vertonten Text aus \Wortschätze\Data\Alle lesen§§§§"
        Me.chkWavFileText.UseVisualStyleBackColor = False
        '
        'chkSetTo10
        '
        Me.chkSetTo10.AutoSize = True
        Me.chkSetTo10.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSetTo10.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSetTo10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetTo10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSetTo10.Location = New System.Drawing.Point(8, 136)
        Me.chkSetTo10.Name = "chkSetTo10"
        Me.chkSetTo10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSetTo10.Size = New System.Drawing.Size(360, 18)
        Me.chkSetTo10.TabIndex = 26
        Me.chkSetTo10.Text = "Verzeichnisse am 02.02, 02:02 Uhr erstellen (Uhr wird verstellt!)§§§§"
        Me.chkSetTo10.UseVisualStyleBackColor = False
        '
        'chkCopyOthers
        '
        Me.chkCopyOthers.AutoSize = True
        Me.chkCopyOthers.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCopyOthers.Checked = True
        Me.chkCopyOthers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCopyOthers.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCopyOthers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCopyOthers.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCopyOthers.Location = New System.Drawing.Point(8, 152)
        Me.chkCopyOthers.Name = "chkCopyOthers"
        Me.chkCopyOthers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCopyOthers.Size = New System.Drawing.Size(187, 18)
        Me.chkCopyOthers.TabIndex = 27
        Me.chkCopyOthers.Text = "Nicht-.wav-Dateien kopieren§§§§"
        Me.chkCopyOthers.UseVisualStyleBackColor = False
        '
        'chkSubFolders
        '
        Me.chkSubFolders.AutoSize = True
        Me.chkSubFolders.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSubFolders.Checked = True
        Me.chkSubFolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFolders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSubFolders.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSubFolders.Location = New System.Drawing.Point(8, 120)
        Me.chkSubFolders.Name = "chkSubFolders"
        Me.chkSubFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFolders.Size = New System.Drawing.Size(185, 18)
        Me.chkSubFolders.TabIndex = 25
        Me.chkSubFolders.Text = "&Unterordner mit einbeziehen§§§§"
        Me.chkSubFolders.UseVisualStyleBackColor = False
        '
        'txtError
        '
        Me.txtError.AcceptsReturn = True
        Me.txtError.BackColor = System.Drawing.SystemColors.Window
        Me.txtError.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtError.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtError.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtError.Location = New System.Drawing.Point(8, 248)
        Me.txtError.MaxLength = 0
        Me.txtError.Multiline = True
        Me.txtError.Name = "txtError"
        Me.txtError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtError.Size = New System.Drawing.Size(369, 97)
        Me.txtError.TabIndex = 31
        '
        'txtDateTime
        '
        Me.txtDateTime.AcceptsReturn = True
        Me.txtDateTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDateTime.Location = New System.Drawing.Point(432, 528)
        Me.txtDateTime.MaxLength = 0
        Me.txtDateTime.Name = "txtDateTime"
        Me.txtDateTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateTime.Size = New System.Drawing.Size(129, 20)
        Me.txtDateTime.TabIndex = 19
        '
        'chkSetFileDate
        '
        Me.chkSetFileDate.AutoSize = True
        Me.chkSetFileDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkSetFileDate.Checked = True
        Me.chkSetFileDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSetFileDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSetFileDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetFileDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSetFileDate.Location = New System.Drawing.Point(344, 530)
        Me.chkSetFileDate.Name = "chkSetFileDate"
        Me.chkSetFileDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSetFileDate.Size = New System.Drawing.Size(106, 18)
        Me.chkSetFileDate.TabIndex = 18
        Me.chkSetFileDate.Text = "Dateidatum:§§§§"
        Me.chkSetFileDate.UseVisualStyleBackColor = False
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitle.Location = New System.Drawing.Point(432, 432)
        Me.txtTitle.MaxLength = 0
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitle.Size = New System.Drawing.Size(297, 20)
        Me.txtTitle.TabIndex = 11
        '
        'txtArtist
        '
        Me.txtArtist.AcceptsReturn = True
        Me.txtArtist.BackColor = System.Drawing.SystemColors.Window
        Me.txtArtist.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArtist.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArtist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArtist.Location = New System.Drawing.Point(432, 456)
        Me.txtArtist.MaxLength = 0
        Me.txtArtist.Name = "txtArtist"
        Me.txtArtist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArtist.Size = New System.Drawing.Size(297, 20)
        Me.txtArtist.TabIndex = 13
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(432, 480)
        Me.txtComment.MaxLength = 0
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.Size = New System.Drawing.Size(297, 20)
        Me.txtComment.TabIndex = 15
        '
        'txtSoftware
        '
        Me.txtSoftware.AcceptsReturn = True
        Me.txtSoftware.BackColor = System.Drawing.SystemColors.Window
        Me.txtSoftware.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSoftware.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSoftware.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSoftware.Location = New System.Drawing.Point(432, 504)
        Me.txtSoftware.MaxLength = 0
        Me.txtSoftware.Name = "txtSoftware"
        Me.txtSoftware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSoftware.Size = New System.Drawing.Size(297, 20)
        Me.txtSoftware.TabIndex = 17
        '
        'drvDest
        '
        Me.drvDest.BackColor = System.Drawing.SystemColors.Window
        Me.drvDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.drvDest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drvDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drvDest.FormattingEnabled = True
        Me.drvDest.Location = New System.Drawing.Point(176, 40)
        Me.drvDest.Name = "drvDest"
        Me.drvDest.Size = New System.Drawing.Size(153, 21)
        Me.drvDest.TabIndex = 5
        '
        'dirDest
        '
        Me.dirDest.BackColor = System.Drawing.SystemColors.Window
        Me.dirDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirDest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dirDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirDest.FormattingEnabled = True
        Me.dirDest.IntegralHeight = False
        Me.dirDest.Location = New System.Drawing.Point(176, 64)
        Me.dirDest.Name = "dirDest"
        Me.dirDest.Size = New System.Drawing.Size(153, 186)
        Me.dirDest.TabIndex = 6
        '
        'filDest
        '
        Me.filDest.BackColor = System.Drawing.SystemColors.Window
        Me.filDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.filDest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filDest.FormattingEnabled = True
        Me.filDest.Location = New System.Drawing.Point(176, 256)
        Me.filDest.Name = "filDest"
        Me.filDest.Pattern = "*.*"
        Me.filDest.Size = New System.Drawing.Size(153, 326)
        Me.filDest.TabIndex = 7
        '
        'txtCopyright
        '
        Me.txtCopyright.AcceptsReturn = True
        Me.txtCopyright.BackColor = System.Drawing.SystemColors.Window
        Me.txtCopyright.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCopyright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCopyright.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCopyright.Location = New System.Drawing.Point(432, 408)
        Me.txtCopyright.MaxLength = 0
        Me.txtCopyright.Name = "txtCopyright"
        Me.txtCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCopyright.Size = New System.Drawing.Size(297, 20)
        Me.txtCopyright.TabIndex = 9
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(344, 560)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(89, 25)
        Me.cmdStart.TabIndex = 20
        Me.cmdStart.Text = "&Start§§§§"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'filSrc
        '
        Me.filSrc.BackColor = System.Drawing.SystemColors.Window
        Me.filSrc.Cursor = System.Windows.Forms.Cursors.Default
        Me.filSrc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filSrc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filSrc.FormattingEnabled = True
        Me.filSrc.Location = New System.Drawing.Point(16, 256)
        Me.filSrc.Name = "filSrc"
        Me.filSrc.Pattern = "*.*"
        Me.filSrc.Size = New System.Drawing.Size(153, 326)
        Me.filSrc.TabIndex = 3
        '
        'dirSrc
        '
        Me.dirSrc.BackColor = System.Drawing.SystemColors.Window
        Me.dirSrc.Cursor = System.Windows.Forms.Cursors.Default
        Me.dirSrc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dirSrc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dirSrc.FormattingEnabled = True
        Me.dirSrc.IntegralHeight = False
        Me.dirSrc.Location = New System.Drawing.Point(16, 64)
        Me.dirSrc.Name = "dirSrc"
        Me.dirSrc.Size = New System.Drawing.Size(153, 186)
        Me.dirSrc.TabIndex = 2
        '
        'drvSrc
        '
        Me.drvSrc.BackColor = System.Drawing.SystemColors.Window
        Me.drvSrc.Cursor = System.Windows.Forms.Cursors.Default
        Me.drvSrc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drvSrc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.drvSrc.FormattingEnabled = True
        Me.drvSrc.Location = New System.Drawing.Point(16, 40)
        Me.drvSrc.Name = "drvSrc"
        Me.drvSrc.Size = New System.Drawing.Size(153, 21)
        Me.drvSrc.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(344, 432)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(53, 14)
        Me.lblTitle.TabIndex = 10
        Me.lblTitle.Text = "Titel:§§§§"
        '
        'lblArtist
        '
        Me.lblArtist.AutoSize = True
        Me.lblArtist.BackColor = System.Drawing.SystemColors.Control
        Me.lblArtist.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblArtist.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArtist.Location = New System.Drawing.Point(344, 456)
        Me.lblArtist.Name = "lblArtist"
        Me.lblArtist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblArtist.Size = New System.Drawing.Size(61, 14)
        Me.lblArtist.TabIndex = 12
        Me.lblArtist.Text = "Autor:§§§§"
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.BackColor = System.Drawing.SystemColors.Control
        Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(344, 480)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(101, 14)
        Me.lblComment.TabIndex = 14
        Me.lblComment.Text = "Beschreibung:§§§§"
        '
        'lblSoftware
        '
        Me.lblSoftware.AutoSize = True
        Me.lblSoftware.BackColor = System.Drawing.SystemColors.Control
        Me.lblSoftware.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSoftware.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoftware.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSoftware.Location = New System.Drawing.Point(344, 504)
        Me.lblSoftware.Name = "lblSoftware"
        Me.lblSoftware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSoftware.Size = New System.Drawing.Size(80, 14)
        Me.lblSoftware.TabIndex = 16
        Me.lblSoftware.Text = "Software:§§§§"
        '
        'lblDest
        '
        Me.lblDest.AutoSize = True
        Me.lblDest.BackColor = System.Drawing.SystemColors.Control
        Me.lblDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDest.Location = New System.Drawing.Point(176, 16)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDest.Size = New System.Drawing.Size(115, 14)
        Me.lblDest.TabIndex = 4
        Me.lblDest.Text = "Zielverzeichnis§§§§"
        '
        'lblSrc
        '
        Me.lblSrc.AutoSize = True
        Me.lblSrc.BackColor = System.Drawing.SystemColors.Control
        Me.lblSrc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSrc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSrc.Location = New System.Drawing.Point(16, 16)
        Me.lblSrc.Name = "lblSrc"
        Me.lblSrc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSrc.Size = New System.Drawing.Size(126, 14)
        Me.lblSrc.TabIndex = 0
        Me.lblSrc.Text = "Quellverzeichnis:§§§§"
        '
        'lblFolder
        '
        Me.lblFolder.BackColor = System.Drawing.SystemColors.Control
        Me.lblFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFolder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFolder.Location = New System.Drawing.Point(440, 560)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFolder.Size = New System.Drawing.Size(289, 17)
        Me.lblFolder.TabIndex = 21
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.BackColor = System.Drawing.SystemColors.Control
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(344, 408)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(80, 14)
        Me.lblCopyright.TabIndex = 8
        Me.lblCopyright.Text = "Copyright:§§§§"
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile.Location = New System.Drawing.Point(568, 528)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(161, 17)
        Me.lblFile.TabIndex = 22
        '
        'frmZWavTrim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1018, 736)
        Me.Controls.Add(Me.txtDateTime)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtArtist)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.txtSoftware)
        Me.Controls.Add(Me.txtCopyright)
        Me.Controls.Add(Me.lstNameList)
        Me.Controls.Add(Me.picOscillation)
        Me.Controls.Add(Me.tabWav)
        Me.Controls.Add(Me.chkSetFileDate)
        Me.Controls.Add(Me.drvDest)
        Me.Controls.Add(Me.dirDest)
        Me.Controls.Add(Me.filDest)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.filSrc)
        Me.Controls.Add(Me.dirSrc)
        Me.Controls.Add(Me.drvSrc)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblArtist)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblSoftware)
        Me.Controls.Add(Me.lblDest)
        Me.Controls.Add(Me.lblSrc)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZWavTrim"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vertonungen kürzen / schneiden (Version 2)§§§§"
        CType(Me.picOscillation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWav.ResumeLayout(False)
        Me._tpgWav_0.ResumeLayout(False)
        Me._tpgWav_0.PerformLayout()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
	Public Sub New()
		MyBase.New()
		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()
	End Sub
End Class
