<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmZReadVocVT2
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
    Public WithEvents lblMatchError As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblPerc As System.Windows.Forms.Label
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents chkCheckMedDest As System.Windows.Forms.CheckBox
    Public WithEvents chkPOSAdd As System.Windows.Forms.CheckBox
    Public WithEvents txtPos2 As System.Windows.Forms.TextBox
    Public WithEvents chkIncludeSentCorr2 As System.Windows.Forms.CheckBox
    Public WithEvents chkCreateAlias As System.Windows.Forms.CheckBox
    Public WithEvents chkNoOverwrite As System.Windows.Forms.CheckBox
    Public WithEvents chkCopyGruWoRTF As System.Windows.Forms.CheckBox
    Public WithEvents chkSetTo10 As System.Windows.Forms.CheckBox
    Public WithEvents chkNewDate As System.Windows.Forms.CheckBox
    Public WithEvents chkCreateNSLInfoRTF As System.Windows.Forms.CheckBox
    Public WithEvents chkFullForms As System.Windows.Forms.CheckBox
    Public WithEvents txtMatchError As System.Windows.Forms.TextBox
    Public WithEvents chkReadNewOrth As System.Windows.Forms.CheckBox
    Public WithEvents chkCreateMixedOrthFile As System.Windows.Forms.CheckBox
    Public WithEvents txtEntryDel As System.Windows.Forms.TextBox
    Public WithEvents chkIncludeSentCorr As System.Windows.Forms.CheckBox
    Public WithEvents chkInsertPOS As System.Windows.Forms.CheckBox
    Public WithEvents chkOnlyExistingWavs As System.Windows.Forms.CheckBox
    Public WithEvents chkCollectNSLWav As System.Windows.Forms.CheckBox
    Public WithEvents filData As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents chkIncludePho As System.Windows.Forms.CheckBox
    Public WithEvents chkContADPCM As System.Windows.Forms.CheckBox
    Public WithEvents txtPOS As System.Windows.Forms.TextBox
    Public WithEvents chkUseAudioRec As System.Windows.Forms.CheckBox
    Public WithEvents txtNotFound As System.Windows.Forms.TextBox
    Public WithEvents chkCollectGruWoWav As System.Windows.Forms.CheckBox
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents chkContinue As System.Windows.Forms.CheckBox
    Public WithEvents lblPercRes As System.Windows.Forms.Label
    Public WithEvents lblStatusRes As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblBuStatus As System.Windows.Forms.Label
    Public WithEvents lblBuPerc As System.Windows.Forms.Label
    Public WithEvents lblLin1 As System.Windows.Forms.Label
    Public WithEvents filResult As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents cmdStartRes As System.Windows.Forms.Button
    Public WithEvents chkContinueRes As System.Windows.Forms.CheckBox
    Public WithEvents chkDemoCopyMedia As System.Windows.Forms.CheckBox
    Public WithEvents cmdCreateDemo As System.Windows.Forms.Button
    Public WithEvents chkCompareTempAndResult As System.Windows.Forms.CheckBox
    Public WithEvents chkWavFileText As System.Windows.Forms.CheckBox
    Public WithEvents cmdBu As System.Windows.Forms.Button
    Public WithEvents chkBuRenameWav As System.Windows.Forms.CheckBox
    Public WithEvents txtBuError As System.Windows.Forms.TextBox
    Public WithEvents chkBuMakeDirs As System.Windows.Forms.CheckBox
    Public WithEvents chkBuCheckWav As System.Windows.Forms.CheckBox
    Public WithEvents chkRemoveHAPI As System.Windows.Forms.CheckBox
    Public WithEvents chkDemoWavOnFP As System.Windows.Forms.CheckBox
    Public WithEvents tabZReadVoc As System.Windows.Forms.TabControl
    Public WithEvents _tpgZReadVoc_0 As System.Windows.Forms.TabPage
    Public WithEvents _tpgZReadVoc_1 As System.Windows.Forms.TabPage
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabZReadVoc = New System.Windows.Forms.TabControl
        Me._tpgZReadVoc_0 = New System.Windows.Forms.TabPage
        Me.lblMatchError = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblPerc = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkCheckMedDest = New System.Windows.Forms.CheckBox
        Me.chkPOSAdd = New System.Windows.Forms.CheckBox
        Me.txtPos2 = New System.Windows.Forms.TextBox
        Me.chkIncludeSentCorr2 = New System.Windows.Forms.CheckBox
        Me.chkCreateAlias = New System.Windows.Forms.CheckBox
        Me.chkNoOverwrite = New System.Windows.Forms.CheckBox
        Me.chkCopyGruWoRTF = New System.Windows.Forms.CheckBox
        Me.chkSetTo10 = New System.Windows.Forms.CheckBox
        Me.chkNewDate = New System.Windows.Forms.CheckBox
        Me.chkCreateNSLInfoRTF = New System.Windows.Forms.CheckBox
        Me.chkFullForms = New System.Windows.Forms.CheckBox
        Me.txtMatchError = New System.Windows.Forms.TextBox
        Me.chkReadNewOrth = New System.Windows.Forms.CheckBox
        Me.chkCreateMixedOrthFile = New System.Windows.Forms.CheckBox
        Me.txtEntryDel = New System.Windows.Forms.TextBox
        Me.chkIncludeSentCorr = New System.Windows.Forms.CheckBox
        Me.chkInsertPOS = New System.Windows.Forms.CheckBox
        Me.chkOnlyExistingWavs = New System.Windows.Forms.CheckBox
        Me.chkCollectNSLWav = New System.Windows.Forms.CheckBox
        Me.filData = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.chkIncludePho = New System.Windows.Forms.CheckBox
        Me.chkContADPCM = New System.Windows.Forms.CheckBox
        Me.txtPOS = New System.Windows.Forms.TextBox
        Me.chkUseAudioRec = New System.Windows.Forms.CheckBox
        Me.txtNotFound = New System.Windows.Forms.TextBox
        Me.chkCollectGruWoWav = New System.Windows.Forms.CheckBox
        Me.cmdStart = New System.Windows.Forms.Button
        Me.chkContinue = New System.Windows.Forms.CheckBox
        Me._tpgZReadVoc_1 = New System.Windows.Forms.TabPage
        Me.lblPercRes = New System.Windows.Forms.Label
        Me.lblStatusRes = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblBuStatus = New System.Windows.Forms.Label
        Me.lblBuPerc = New System.Windows.Forms.Label
        Me.lblLin1 = New System.Windows.Forms.Label
        Me.filResult = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.cmdStartRes = New System.Windows.Forms.Button
        Me.chkContinueRes = New System.Windows.Forms.CheckBox
        Me.chkDemoCopyMedia = New System.Windows.Forms.CheckBox
        Me.cmdCreateDemo = New System.Windows.Forms.Button
        Me.chkCompareTempAndResult = New System.Windows.Forms.CheckBox
        Me.chkWavFileText = New System.Windows.Forms.CheckBox
        Me.cmdBu = New System.Windows.Forms.Button
        Me.chkBuRenameWav = New System.Windows.Forms.CheckBox
        Me.txtBuError = New System.Windows.Forms.TextBox
        Me.chkBuMakeDirs = New System.Windows.Forms.CheckBox
        Me.chkBuCheckWav = New System.Windows.Forms.CheckBox
        Me.chkRemoveHAPI = New System.Windows.Forms.CheckBox
        Me.chkDemoWavOnFP = New System.Windows.Forms.CheckBox
        Me.tabZReadVoc.SuspendLayout()
        Me._tpgZReadVoc_0.SuspendLayout()
        Me._tpgZReadVoc_1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabZReadVoc
        '
        Me.tabZReadVoc.Controls.Add(Me._tpgZReadVoc_0)
        Me.tabZReadVoc.Controls.Add(Me._tpgZReadVoc_1)
        Me.tabZReadVoc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabZReadVoc.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabZReadVoc.Location = New System.Drawing.Point(8, 8)
        Me.tabZReadVoc.Name = "tabZReadVoc"
        Me.tabZReadVoc.SelectedIndex = 1
        Me.tabZReadVoc.Size = New System.Drawing.Size(584, 617)
        Me.tabZReadVoc.TabIndex = 0
        '
        '_tpgZReadVoc_0
        '
        Me._tpgZReadVoc_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCheckMedDest)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkPOSAdd)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkIncludeSentCorr2)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCreateAlias)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkNoOverwrite)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCopyGruWoRTF)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkSetTo10)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkNewDate)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCreateNSLInfoRTF)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkFullForms)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkReadNewOrth)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCreateMixedOrthFile)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkIncludeSentCorr)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkInsertPOS)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkOnlyExistingWavs)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCollectNSLWav)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkIncludePho)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkContADPCM)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkUseAudioRec)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkCollectGruWoWav)
        Me._tpgZReadVoc_0.Controls.Add(Me.lblMatchError)
        Me._tpgZReadVoc_0.Controls.Add(Me.Label5)
        Me._tpgZReadVoc_0.Controls.Add(Me.Label3)
        Me._tpgZReadVoc_0.Controls.Add(Me.Label2)
        Me._tpgZReadVoc_0.Controls.Add(Me.lblPerc)
        Me._tpgZReadVoc_0.Controls.Add(Me.lblStatus)
        Me._tpgZReadVoc_0.Controls.Add(Me.Label1)
        Me._tpgZReadVoc_0.Controls.Add(Me.txtPos2)
        Me._tpgZReadVoc_0.Controls.Add(Me.txtMatchError)
        Me._tpgZReadVoc_0.Controls.Add(Me.txtEntryDel)
        Me._tpgZReadVoc_0.Controls.Add(Me.filData)
        Me._tpgZReadVoc_0.Controls.Add(Me.txtPOS)
        Me._tpgZReadVoc_0.Controls.Add(Me.txtNotFound)
        Me._tpgZReadVoc_0.Controls.Add(Me.cmdStart)
        Me._tpgZReadVoc_0.Controls.Add(Me.chkContinue)
        Me._tpgZReadVoc_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._tpgZReadVoc_0.Location = New System.Drawing.Point(4, 22)
        Me._tpgZReadVoc_0.Name = "_tpgZReadVoc_0"
        Me._tpgZReadVoc_0.Size = New System.Drawing.Size(576, 591)
        Me._tpgZReadVoc_0.TabIndex = 0
        Me._tpgZReadVoc_0.Text = "Schritt 1"
        '
        'lblMatchError
        '
        Me.lblMatchError.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblMatchError.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMatchError.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatchError.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblMatchError.Location = New System.Drawing.Point(384, 352)
        Me.lblMatchError.Name = "lblMatchError"
        Me.lblMatchError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMatchError.Size = New System.Drawing.Size(105, 33)
        Me.lblMatchError.TabIndex = 31
        Me.lblMatchError.Text = "Fehler in Satzstreich. (Änd_XY_Error.txt)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label5.Location = New System.Drawing.Point(496, 352)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(65, 33)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Einträge gestrichen:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label3.Location = New System.Drawing.Point(168, 352)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(153, 33)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Wortart-Kategorien: (-> Wortarten.txt)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.Location = New System.Drawing.Point(16, 352)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(145, 33)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Fehlende Vertonungsdateien: (-> Missing.txt)"
        '
        'lblPerc
        '
        Me.lblPerc.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPerc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerc.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblPerc.Location = New System.Drawing.Point(224, 192)
        Me.lblPerc.Name = "lblPerc"
        Me.lblPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPerc.Size = New System.Drawing.Size(33, 17)
        Me.lblPerc.TabIndex = 44
        Me.lblPerc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatus.Location = New System.Drawing.Point(16, 192)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(201, 33)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.Text = "Bereit."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(209, 33)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Datendateien (GruWo-...-Phon.txt und NSL-... .txt):"
        '
        'chkCheckMedDest
        '
        Me.chkCheckMedDest.AutoSize = True
        Me.chkCheckMedDest.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCheckMedDest.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCheckMedDest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCheckMedDest.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCheckMedDest.Location = New System.Drawing.Point(288, 208)
        Me.chkCheckMedDest.Name = "chkCheckMedDest"
        Me.chkCheckMedDest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCheckMedDest.Size = New System.Drawing.Size(215, 18)
        Me.chkCheckMedDest.TabIndex = 18
        Me.chkCheckMedDest.Text = "Vorhandene Vertonungen prüfen (Ziel)"
        Me.chkCheckMedDest.UseVisualStyleBackColor = False
        '
        'chkPOSAdd
        '
        Me.chkPOSAdd.AutoSize = True
        Me.chkPOSAdd.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkPOSAdd.Checked = True
        Me.chkPOSAdd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPOSAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPOSAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPOSAdd.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkPOSAdd.Location = New System.Drawing.Point(288, 112)
        Me.chkPOSAdd.Name = "chkPOSAdd"
        Me.chkPOSAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPOSAdd.Size = New System.Drawing.Size(183, 18)
        Me.chkPOSAdd.TabIndex = 12
        Me.chkPOSAdd.Text = "Wortarten-Nachtrag einbeziehen"
        Me.chkPOSAdd.UseVisualStyleBackColor = False
        '
        'txtPos2
        '
        Me.txtPos2.AcceptsReturn = True
        Me.txtPos2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPos2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPos2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPos2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPos2.Location = New System.Drawing.Point(304, 384)
        Me.txtPos2.MaxLength = 0
        Me.txtPos2.Multiline = True
        Me.txtPos2.Name = "txtPos2"
        Me.txtPos2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPos2.Size = New System.Drawing.Size(73, 193)
        Me.txtPos2.TabIndex = 30
        '
        'chkIncludeSentCorr2
        '
        Me.chkIncludeSentCorr2.AutoSize = True
        Me.chkIncludeSentCorr2.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkIncludeSentCorr2.Checked = True
        Me.chkIncludeSentCorr2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludeSentCorr2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludeSentCorr2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeSentCorr2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkIncludeSentCorr2.Location = New System.Drawing.Point(288, 64)
        Me.chkIncludeSentCorr2.Name = "chkIncludeSentCorr2"
        Me.chkIncludeSentCorr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludeSentCorr2.Size = New System.Drawing.Size(271, 18)
        Me.chkIncludeSentCorr2.TabIndex = 9
        Me.chkIncludeSentCorr2.Text = "Satz-Streichungen und -Korrekturen 2 einbeziehen"
        Me.chkIncludeSentCorr2.UseVisualStyleBackColor = False
        '
        'chkCreateAlias
        '
        Me.chkCreateAlias.AutoSize = True
        Me.chkCreateAlias.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCreateAlias.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCreateAlias.Enabled = False
        Me.chkCreateAlias.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateAlias.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCreateAlias.Location = New System.Drawing.Point(288, 128)
        Me.chkCreateAlias.Name = "chkCreateAlias"
        Me.chkCreateAlias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCreateAlias.Size = New System.Drawing.Size(275, 18)
        Me.chkCreateAlias.TabIndex = 13
        Me.chkCreateAlias.Text = "Alias-Informationen erzeugen (""Basis-"" / ""Aufbau-"")"
        Me.chkCreateAlias.UseVisualStyleBackColor = False
        '
        'chkNoOverwrite
        '
        Me.chkNoOverwrite.AutoSize = True
        Me.chkNoOverwrite.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkNoOverwrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoOverwrite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoOverwrite.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkNoOverwrite.Location = New System.Drawing.Point(288, 176)
        Me.chkNoOverwrite.Name = "chkNoOverwrite"
        Me.chkNoOverwrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoOverwrite.Size = New System.Drawing.Size(278, 18)
        Me.chkNoOverwrite.TabIndex = 16
        Me.chkNoOverwrite.Text = "Vorhandene Zusammenstellung nicht überschreiben"
        Me.chkNoOverwrite.UseVisualStyleBackColor = False
        '
        'chkCopyGruWoRTF
        '
        Me.chkCopyGruWoRTF.AutoSize = True
        Me.chkCopyGruWoRTF.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCopyGruWoRTF.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCopyGruWoRTF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCopyGruWoRTF.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCopyGruWoRTF.Location = New System.Drawing.Point(288, 288)
        Me.chkCopyGruWoRTF.Name = "chkCopyGruWoRTF"
        Me.chkCopyGruWoRTF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCopyGruWoRTF.Size = New System.Drawing.Size(167, 18)
        Me.chkCopyGruWoRTF.TabIndex = 23
        Me.chkCopyGruWoRTF.Text = "GruWo-RTF-Dateien kopieren"
        Me.chkCopyGruWoRTF.UseVisualStyleBackColor = False
        '
        'chkSetTo10
        '
        Me.chkSetTo10.AutoSize = True
        Me.chkSetTo10.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkSetTo10.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSetTo10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetTo10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkSetTo10.Location = New System.Drawing.Point(288, 256)
        Me.chkSetTo10.Name = "chkSetTo10"
        Me.chkSetTo10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSetTo10.Size = New System.Drawing.Size(284, 18)
        Me.chkSetTo10.TabIndex = 21
        Me.chkSetTo10.Text = "Alles auf 02.02, 02:02 Uhr setzen (Uhr wird verstellt!)"
        Me.chkSetTo10.UseVisualStyleBackColor = False
        '
        'chkNewDate
        '
        Me.chkNewDate.AutoSize = True
        Me.chkNewDate.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkNewDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNewDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNewDate.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkNewDate.Location = New System.Drawing.Point(288, 240)
        Me.chkNewDate.Name = "chkNewDate"
        Me.chkNewDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNewDate.Size = New System.Drawing.Size(177, 18)
        Me.chkNewDate.TabIndex = 20
        Me.chkNewDate.Text = "Datum der Dateien aktualisieren"
        Me.chkNewDate.UseVisualStyleBackColor = False
        '
        'chkCreateNSLInfoRTF
        '
        Me.chkCreateNSLInfoRTF.AutoSize = True
        Me.chkCreateNSLInfoRTF.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCreateNSLInfoRTF.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCreateNSLInfoRTF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateNSLInfoRTF.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCreateNSLInfoRTF.Location = New System.Drawing.Point(288, 272)
        Me.chkCreateNSLInfoRTF.Name = "chkCreateNSLInfoRTF"
        Me.chkCreateNSLInfoRTF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCreateNSLInfoRTF.Size = New System.Drawing.Size(213, 18)
        Me.chkCreateNSLInfoRTF.TabIndex = 22
        Me.chkCreateNSLInfoRTF.Text = "NSL-Zusatz-Infos: rtf-Dateien erstellen"
        Me.chkCreateNSLInfoRTF.UseVisualStyleBackColor = False
        '
        'chkFullForms
        '
        Me.chkFullForms.AutoSize = True
        Me.chkFullForms.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkFullForms.Checked = True
        Me.chkFullForms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFullForms.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFullForms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFullForms.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkFullForms.Location = New System.Drawing.Point(288, 96)
        Me.chkFullForms.Name = "chkFullForms"
        Me.chkFullForms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFullForms.Size = New System.Drawing.Size(194, 18)
        Me.chkFullForms.TabIndex = 11
        Me.chkFullForms.Text = "Ausgeschriebene Formen einlesen"
        Me.chkFullForms.UseVisualStyleBackColor = False
        '
        'txtMatchError
        '
        Me.txtMatchError.AcceptsReturn = True
        Me.txtMatchError.BackColor = System.Drawing.SystemColors.Window
        Me.txtMatchError.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMatchError.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMatchError.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMatchError.Location = New System.Drawing.Point(384, 384)
        Me.txtMatchError.MaxLength = 0
        Me.txtMatchError.Multiline = True
        Me.txtMatchError.Name = "txtMatchError"
        Me.txtMatchError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMatchError.Size = New System.Drawing.Size(105, 193)
        Me.txtMatchError.TabIndex = 32
        '
        'chkReadNewOrth
        '
        Me.chkReadNewOrth.AutoSize = True
        Me.chkReadNewOrth.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkReadNewOrth.Checked = True
        Me.chkReadNewOrth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReadNewOrth.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkReadNewOrth.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReadNewOrth.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkReadNewOrth.Location = New System.Drawing.Point(288, 80)
        Me.chkReadNewOrth.Name = "chkReadNewOrth"
        Me.chkReadNewOrth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkReadNewOrth.Size = New System.Drawing.Size(210, 18)
        Me.chkReadNewOrth.TabIndex = 10
        Me.chkReadNewOrth.Text = "Sätze in neuer Rechtschreibung laden"
        Me.chkReadNewOrth.UseVisualStyleBackColor = False
        '
        'chkCreateMixedOrthFile
        '
        Me.chkCreateMixedOrthFile.AutoSize = True
        Me.chkCreateMixedOrthFile.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCreateMixedOrthFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCreateMixedOrthFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCreateMixedOrthFile.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCreateMixedOrthFile.Location = New System.Drawing.Point(288, 320)
        Me.chkCreateMixedOrthFile.Name = "chkCreateMixedOrthFile"
        Me.chkCreateMixedOrthFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCreateMixedOrthFile.Size = New System.Drawing.Size(293, 18)
        Me.chkCreateMixedOrthFile.TabIndex = 25
        Me.chkCreateMixedOrthFile.Text = "Liste mit Sätzen gemischter Rechtschreibung herstellen"
        Me.chkCreateMixedOrthFile.UseVisualStyleBackColor = False
        '
        'txtEntryDel
        '
        Me.txtEntryDel.AcceptsReturn = True
        Me.txtEntryDel.BackColor = System.Drawing.SystemColors.Window
        Me.txtEntryDel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEntryDel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntryDel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEntryDel.Location = New System.Drawing.Point(496, 384)
        Me.txtEntryDel.MaxLength = 0
        Me.txtEntryDel.Multiline = True
        Me.txtEntryDel.Name = "txtEntryDel"
        Me.txtEntryDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEntryDel.Size = New System.Drawing.Size(65, 193)
        Me.txtEntryDel.TabIndex = 34
        '
        'chkIncludeSentCorr
        '
        Me.chkIncludeSentCorr.AutoSize = True
        Me.chkIncludeSentCorr.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkIncludeSentCorr.Checked = True
        Me.chkIncludeSentCorr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludeSentCorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludeSentCorr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeSentCorr.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkIncludeSentCorr.Location = New System.Drawing.Point(288, 48)
        Me.chkIncludeSentCorr.Name = "chkIncludeSentCorr"
        Me.chkIncludeSentCorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludeSentCorr.Size = New System.Drawing.Size(262, 18)
        Me.chkIncludeSentCorr.TabIndex = 8
        Me.chkIncludeSentCorr.Text = "Satz-Streichungen und -Korrekturen einbeziehen"
        Me.chkIncludeSentCorr.UseVisualStyleBackColor = False
        '
        'chkInsertPOS
        '
        Me.chkInsertPOS.AutoSize = True
        Me.chkInsertPOS.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkInsertPOS.Checked = True
        Me.chkInsertPOS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInsertPOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkInsertPOS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInsertPOS.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkInsertPOS.Location = New System.Drawing.Point(288, 32)
        Me.chkInsertPOS.Name = "chkInsertPOS"
        Me.chkInsertPOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkInsertPOS.Size = New System.Drawing.Size(221, 18)
        Me.chkInsertPOS.TabIndex = 7
        Me.chkInsertPOS.Text = "Wortart mit in den Vokabeltext schreiben"
        Me.chkInsertPOS.UseVisualStyleBackColor = False
        '
        'chkOnlyExistingWavs
        '
        Me.chkOnlyExistingWavs.AutoSize = True
        Me.chkOnlyExistingWavs.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkOnlyExistingWavs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOnlyExistingWavs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnlyExistingWavs.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkOnlyExistingWavs.Location = New System.Drawing.Point(288, 192)
        Me.chkOnlyExistingWavs.Name = "chkOnlyExistingWavs"
        Me.chkOnlyExistingWavs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnlyExistingWavs.Size = New System.Drawing.Size(228, 18)
        Me.chkOnlyExistingWavs.TabIndex = 17
        Me.chkOnlyExistingWavs.Text = "Vorhandene Vertonungen prüfen (Quelle)"
        Me.chkOnlyExistingWavs.UseVisualStyleBackColor = False
        '
        'chkCollectNSLWav
        '
        Me.chkCollectNSLWav.AutoSize = True
        Me.chkCollectNSLWav.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCollectNSLWav.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCollectNSLWav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCollectNSLWav.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCollectNSLWav.Location = New System.Drawing.Point(288, 160)
        Me.chkCollectNSLWav.Name = "chkCollectNSLWav"
        Me.chkCollectNSLWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCollectNSLWav.Size = New System.Drawing.Size(228, 18)
        Me.chkCollectNSLWav.TabIndex = 15
        Me.chkCollectNSLWav.Text = "NSL-Vertonungsdateien zusammenstellen"
        Me.chkCollectNSLWav.UseVisualStyleBackColor = False
        '
        'filData
        '
        Me.filData.BackColor = System.Drawing.SystemColors.Window
        Me.filData.Cursor = System.Windows.Forms.Cursors.Default
        Me.filData.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filData.FormattingEnabled = True
        Me.filData.Location = New System.Drawing.Point(16, 48)
        Me.filData.Name = "filData"
        Me.filData.Pattern = "GruWo*.txt"
        Me.filData.Size = New System.Drawing.Size(241, 102)
        Me.filData.TabIndex = 2
        '
        'chkIncludePho
        '
        Me.chkIncludePho.AutoSize = True
        Me.chkIncludePho.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkIncludePho.Checked = True
        Me.chkIncludePho.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludePho.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludePho.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludePho.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkIncludePho.Location = New System.Drawing.Point(288, 16)
        Me.chkIncludePho.Name = "chkIncludePho"
        Me.chkIncludePho.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludePho.Size = New System.Drawing.Size(161, 18)
        Me.chkIncludePho.TabIndex = 6
        Me.chkIncludePho.Text = "Transkriptionen einbeziehen"
        Me.chkIncludePho.UseVisualStyleBackColor = False
        '
        'chkContADPCM
        '
        Me.chkContADPCM.AutoSize = True
        Me.chkContADPCM.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkContADPCM.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkContADPCM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContADPCM.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkContADPCM.Location = New System.Drawing.Point(288, 304)
        Me.chkContADPCM.Name = "chkContADPCM"
        Me.chkContADPCM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkContADPCM.Size = New System.Drawing.Size(175, 18)
        Me.chkContADPCM.TabIndex = 24
        Me.chkContADPCM.Text = "Bisherigen Vorgang fortsetzen"
        Me.chkContADPCM.UseVisualStyleBackColor = False
        '
        'txtPOS
        '
        Me.txtPOS.AcceptsReturn = True
        Me.txtPOS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPOS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPOS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPOS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPOS.Location = New System.Drawing.Point(168, 384)
        Me.txtPOS.MaxLength = 0
        Me.txtPOS.Multiline = True
        Me.txtPOS.Name = "txtPOS"
        Me.txtPOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPOS.Size = New System.Drawing.Size(129, 193)
        Me.txtPOS.TabIndex = 29
        '
        'chkUseAudioRec
        '
        Me.chkUseAudioRec.AutoSize = True
        Me.chkUseAudioRec.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkUseAudioRec.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseAudioRec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseAudioRec.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkUseAudioRec.Location = New System.Drawing.Point(288, 224)
        Me.chkUseAudioRec.Name = "chkUseAudioRec"
        Me.chkUseAudioRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseAudioRec.Size = New System.Drawing.Size(270, 18)
        Me.chkUseAudioRec.TabIndex = 19
        Me.chkUseAudioRec.Text = "Dateien -> ADPCM 44.100 Hz, 4 Bit, Mono wandeln"
        Me.chkUseAudioRec.UseVisualStyleBackColor = False
        '
        'txtNotFound
        '
        Me.txtNotFound.AcceptsReturn = True
        Me.txtNotFound.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotFound.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNotFound.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotFound.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotFound.Location = New System.Drawing.Point(16, 384)
        Me.txtNotFound.MaxLength = 0
        Me.txtNotFound.Multiline = True
        Me.txtNotFound.Name = "txtNotFound"
        Me.txtNotFound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNotFound.Size = New System.Drawing.Size(145, 193)
        Me.txtNotFound.TabIndex = 27
        '
        'chkCollectGruWoWav
        '
        Me.chkCollectGruWoWav.AutoSize = True
        Me.chkCollectGruWoWav.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCollectGruWoWav.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCollectGruWoWav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCollectGruWoWav.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCollectGruWoWav.Location = New System.Drawing.Point(288, 144)
        Me.chkCollectGruWoWav.Name = "chkCollectGruWoWav"
        Me.chkCollectGruWoWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCollectGruWoWav.Size = New System.Drawing.Size(242, 18)
        Me.chkCollectGruWoWav.TabIndex = 14
        Me.chkCollectGruWoWav.Text = "GruWo-Vertonungsdateien zusammenstellen"
        Me.chkCollectGruWoWav.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdStart.Location = New System.Drawing.Point(16, 224)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(249, 25)
        Me.cmdStart.TabIndex = 5
        Me.cmdStart.Text = "Umwandlung GruWo + NSL &starten"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'chkContinue
        '
        Me.chkContinue.AutoSize = True
        Me.chkContinue.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkContinue.Checked = True
        Me.chkContinue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkContinue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContinue.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkContinue.Location = New System.Drawing.Point(16, 168)
        Me.chkContinue.Name = "chkContinue"
        Me.chkContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkContinue.Size = New System.Drawing.Size(180, 18)
        Me.chkContinue.TabIndex = 3
        Me.chkContinue.Text = "Automatisch zur &nächsten Datei"
        Me.chkContinue.UseVisualStyleBackColor = False
        '
        '_tpgZReadVoc_1
        '
        Me._tpgZReadVoc_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._tpgZReadVoc_1.Controls.Add(Me.chkContinueRes)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkDemoCopyMedia)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkCompareTempAndResult)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkWavFileText)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkBuRenameWav)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkBuMakeDirs)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkBuCheckWav)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkRemoveHAPI)
        Me._tpgZReadVoc_1.Controls.Add(Me.chkDemoWavOnFP)
        Me._tpgZReadVoc_1.Controls.Add(Me.lblPercRes)
        Me._tpgZReadVoc_1.Controls.Add(Me.lblStatusRes)
        Me._tpgZReadVoc_1.Controls.Add(Me.Label8)
        Me._tpgZReadVoc_1.Controls.Add(Me.lblBuStatus)
        Me._tpgZReadVoc_1.Controls.Add(Me.lblBuPerc)
        Me._tpgZReadVoc_1.Controls.Add(Me.lblLin1)
        Me._tpgZReadVoc_1.Controls.Add(Me.filResult)
        Me._tpgZReadVoc_1.Controls.Add(Me.cmdStartRes)
        Me._tpgZReadVoc_1.Controls.Add(Me.cmdCreateDemo)
        Me._tpgZReadVoc_1.Controls.Add(Me.cmdBu)
        Me._tpgZReadVoc_1.Controls.Add(Me.txtBuError)
        Me._tpgZReadVoc_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._tpgZReadVoc_1.Location = New System.Drawing.Point(4, 22)
        Me._tpgZReadVoc_1.Name = "_tpgZReadVoc_1"
        Me._tpgZReadVoc_1.Size = New System.Drawing.Size(576, 591)
        Me._tpgZReadVoc_1.TabIndex = 1
        Me._tpgZReadVoc_1.Text = "Schritt 2"
        '
        'lblPercRes
        '
        Me.lblPercRes.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPercRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercRes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercRes.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblPercRes.Location = New System.Drawing.Point(224, 192)
        Me.lblPercRes.Name = "lblPercRes"
        Me.lblPercRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercRes.Size = New System.Drawing.Size(33, 17)
        Me.lblPercRes.TabIndex = 45
        Me.lblPercRes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStatusRes
        '
        Me.lblStatusRes.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblStatusRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusRes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusRes.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblStatusRes.Location = New System.Drawing.Point(16, 192)
        Me.lblStatusRes.Name = "lblStatusRes"
        Me.lblStatusRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusRes.Size = New System.Drawing.Size(201, 33)
        Me.lblStatusRes.TabIndex = 38
        Me.lblStatusRes.Text = "Bereit."
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label8.Location = New System.Drawing.Point(16, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(209, 33)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Ergebnisdatei (GW-...-Voc.txt und NSL...-Voc.txt):"
        '
        'lblBuStatus
        '
        Me.lblBuStatus.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblBuStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBuStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuStatus.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblBuStatus.Location = New System.Drawing.Point(16, 384)
        Me.lblBuStatus.Name = "lblBuStatus"
        Me.lblBuStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBuStatus.Size = New System.Drawing.Size(273, 17)
        Me.lblBuStatus.TabIndex = 47
        Me.lblBuStatus.Text = "Bereit."
        '
        'lblBuPerc
        '
        Me.lblBuPerc.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblBuPerc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBuPerc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuPerc.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblBuPerc.Location = New System.Drawing.Point(304, 384)
        Me.lblBuPerc.Name = "lblBuPerc"
        Me.lblBuPerc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBuPerc.Size = New System.Drawing.Size(33, 17)
        Me.lblBuPerc.TabIndex = 48
        Me.lblBuPerc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLin1
        '
        Me.lblLin1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lblLin1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLin1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLin1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblLin1.Location = New System.Drawing.Point(16, 312)
        Me.lblLin1.Name = "lblLin1"
        Me.lblLin1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLin1.Size = New System.Drawing.Size(552, 1)
        Me.lblLin1.TabIndex = 55
        '
        'filResult
        '
        Me.filResult.BackColor = System.Drawing.SystemColors.Window
        Me.filResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.filResult.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filResult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filResult.FormattingEnabled = True
        Me.filResult.Location = New System.Drawing.Point(16, 48)
        Me.filResult.Name = "filResult"
        Me.filResult.Pattern = "*-Voc.txt"
        Me.filResult.Size = New System.Drawing.Size(241, 102)
        Me.filResult.TabIndex = 36
        '
        'cmdStartRes
        '
        Me.cmdStartRes.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdStartRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartRes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartRes.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdStartRes.Location = New System.Drawing.Point(16, 224)
        Me.cmdStartRes.Name = "cmdStartRes"
        Me.cmdStartRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartRes.Size = New System.Drawing.Size(249, 25)
        Me.cmdStartRes.TabIndex = 39
        Me.cmdStartRes.Text = "Wortschatz-Umwandlung &starten"
        Me.cmdStartRes.UseVisualStyleBackColor = False
        '
        'chkContinueRes
        '
        Me.chkContinueRes.AutoSize = True
        Me.chkContinueRes.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkContinueRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkContinueRes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContinueRes.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkContinueRes.Location = New System.Drawing.Point(16, 168)
        Me.chkContinueRes.Name = "chkContinueRes"
        Me.chkContinueRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkContinueRes.Size = New System.Drawing.Size(180, 18)
        Me.chkContinueRes.TabIndex = 37
        Me.chkContinueRes.Text = "Automatisch zur &nächsten Datei"
        Me.chkContinueRes.UseVisualStyleBackColor = False
        '
        'chkDemoCopyMedia
        '
        Me.chkDemoCopyMedia.AutoSize = True
        Me.chkDemoCopyMedia.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkDemoCopyMedia.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDemoCopyMedia.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDemoCopyMedia.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkDemoCopyMedia.Location = New System.Drawing.Point(272, 240)
        Me.chkDemoCopyMedia.Name = "chkDemoCopyMedia"
        Me.chkDemoCopyMedia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDemoCopyMedia.Size = New System.Drawing.Size(169, 18)
        Me.chkDemoCopyMedia.TabIndex = 43
        Me.chkDemoCopyMedia.Text = "Demo-Media-Dateien kopieren"
        Me.chkDemoCopyMedia.UseVisualStyleBackColor = False
        '
        'cmdCreateDemo
        '
        Me.cmdCreateDemo.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdCreateDemo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateDemo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateDemo.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdCreateDemo.Location = New System.Drawing.Point(16, 248)
        Me.cmdCreateDemo.Name = "cmdCreateDemo"
        Me.cmdCreateDemo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateDemo.Size = New System.Drawing.Size(249, 25)
        Me.cmdCreateDemo.TabIndex = 40
        Me.cmdCreateDemo.Text = "Demo-Wortschätze herstellen"
        Me.cmdCreateDemo.UseVisualStyleBackColor = False
        '
        'chkCompareTempAndResult
        '
        Me.chkCompareTempAndResult.AutoSize = True
        Me.chkCompareTempAndResult.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkCompareTempAndResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCompareTempAndResult.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompareTempAndResult.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkCompareTempAndResult.Location = New System.Drawing.Point(272, 216)
        Me.chkCompareTempAndResult.Name = "chkCompareTempAndResult"
        Me.chkCompareTempAndResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCompareTempAndResult.Size = New System.Drawing.Size(266, 18)
        Me.chkCompareTempAndResult.TabIndex = 42
        Me.chkCompareTempAndResult.Text = "Endergebnis mit temporärem Ergebnis vergleichen"
        Me.chkCompareTempAndResult.UseVisualStyleBackColor = False
        '
        'chkWavFileText
        '
        Me.chkWavFileText.AutoSize = True
        Me.chkWavFileText.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkWavFileText.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkWavFileText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWavFileText.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkWavFileText.Location = New System.Drawing.Point(272, 192)
        Me.chkWavFileText.Name = "chkWavFileText"
        Me.chkWavFileText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkWavFileText.Size = New System.Drawing.Size(199, 18)
        Me.chkWavFileText.TabIndex = 41
        Me.chkWavFileText.Text = "Liste mit Vertonungstexten erstellen"
        Me.chkWavFileText.UseVisualStyleBackColor = False
        '
        'cmdBu
        '
        Me.cmdBu.BackColor = System.Drawing.SystemColors.Highlight
        Me.cmdBu.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBu.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmdBu.Location = New System.Drawing.Point(16, 344)
        Me.cmdBu.Name = "cmdBu"
        Me.cmdBu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBu.Size = New System.Drawing.Size(249, 25)
        Me.cmdBu.TabIndex = 46
        Me.cmdBu.Text = "Business Englisch umwandeln"
        Me.cmdBu.UseVisualStyleBackColor = False
        '
        'chkBuRenameWav
        '
        Me.chkBuRenameWav.AutoSize = True
        Me.chkBuRenameWav.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkBuRenameWav.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBuRenameWav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBuRenameWav.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkBuRenameWav.Location = New System.Drawing.Point(272, 344)
        Me.chkBuRenameWav.Name = "chkBuRenameWav"
        Me.chkBuRenameWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBuRenameWav.Size = New System.Drawing.Size(236, 18)
        Me.chkBuRenameWav.TabIndex = 49
        Me.chkBuRenameWav.Text = "Vertonungen nach c:\V\Bu\LV2old kopieren"
        Me.chkBuRenameWav.UseVisualStyleBackColor = False
        '
        'txtBuError
        '
        Me.txtBuError.AcceptsReturn = True
        Me.txtBuError.BackColor = System.Drawing.SystemColors.Window
        Me.txtBuError.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBuError.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuError.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBuError.Location = New System.Drawing.Point(16, 408)
        Me.txtBuError.MaxLength = 0
        Me.txtBuError.Multiline = True
        Me.txtBuError.Name = "txtBuError"
        Me.txtBuError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBuError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBuError.Size = New System.Drawing.Size(553, 169)
        Me.txtBuError.TabIndex = 50
        '
        'chkBuMakeDirs
        '
        Me.chkBuMakeDirs.AutoSize = True
        Me.chkBuMakeDirs.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkBuMakeDirs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBuMakeDirs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBuMakeDirs.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkBuMakeDirs.Location = New System.Drawing.Point(272, 328)
        Me.chkBuMakeDirs.Name = "chkBuMakeDirs"
        Me.chkBuMakeDirs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBuMakeDirs.Size = New System.Drawing.Size(249, 18)
        Me.chkBuMakeDirs.TabIndex = 51
        Me.chkBuMakeDirs.Text = "Verzeichnisse c:\V\Bu\LV2\00 bis 40 erstellen"
        Me.chkBuMakeDirs.UseVisualStyleBackColor = False
        '
        'chkBuCheckWav
        '
        Me.chkBuCheckWav.AutoSize = True
        Me.chkBuCheckWav.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkBuCheckWav.Checked = True
        Me.chkBuCheckWav.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBuCheckWav.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBuCheckWav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBuCheckWav.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkBuCheckWav.Location = New System.Drawing.Point(272, 360)
        Me.chkBuCheckWav.Name = "chkBuCheckWav"
        Me.chkBuCheckWav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBuCheckWav.Size = New System.Drawing.Size(266, 18)
        Me.chkBuCheckWav.TabIndex = 52
        Me.chkBuCheckWav.Text = "Vertonungsdateien auf Vollständigkeit überprüfen"
        Me.chkBuCheckWav.UseVisualStyleBackColor = False
        '
        'chkRemoveHAPI
        '
        Me.chkRemoveHAPI.AutoSize = True
        Me.chkRemoveHAPI.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkRemoveHAPI.Checked = True
        Me.chkRemoveHAPI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemoveHAPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRemoveHAPI.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveHAPI.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkRemoveHAPI.Location = New System.Drawing.Point(272, 264)
        Me.chkRemoveHAPI.Name = "chkRemoveHAPI"
        Me.chkRemoveHAPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRemoveHAPI.Size = New System.Drawing.Size(241, 18)
        Me.chkRemoveHAPI.TabIndex = 53
        Me.chkRemoveHAPI.Text = "Transkriptionen aus Demo-Dateien entfernen"
        Me.chkRemoveHAPI.UseVisualStyleBackColor = False
        '
        'chkDemoWavOnFP
        '
        Me.chkDemoWavOnFP.AutoSize = True
        Me.chkDemoWavOnFP.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkDemoWavOnFP.Checked = True
        Me.chkDemoWavOnFP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDemoWavOnFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDemoWavOnFP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDemoWavOnFP.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkDemoWavOnFP.Location = New System.Drawing.Point(272, 288)
        Me.chkDemoWavOnFP.Name = "chkDemoWavOnFP"
        Me.chkDemoWavOnFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDemoWavOnFP.Size = New System.Drawing.Size(189, 18)
        Me.chkDemoWavOnFP.TabIndex = 54
        Me.chkDemoWavOnFP.Text = "Demo-Vertonungen auf Festplatte"
        Me.chkDemoWavOnFP.UseVisualStyleBackColor = False
        '
        'frmZReadVocVT2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(599, 634)
        Me.Controls.Add(Me.tabZReadVoc)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZReadVocVT2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vokabeldaten in Dateien umwandeln"
        Me.tabZReadVoc.ResumeLayout(False)
        Me._tpgZReadVoc_0.ResumeLayout(False)
        Me._tpgZReadVoc_0.PerformLayout()
        Me._tpgZReadVoc_1.ResumeLayout(False)
        Me._tpgZReadVoc_1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
