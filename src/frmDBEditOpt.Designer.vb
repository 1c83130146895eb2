<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDBEditOpt
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents chkShowImmediately As System.Windows.Forms.CheckBox
    Public WithEvents chkViewRefreshPerm As System.Windows.Forms.CheckBox
    Public WithEvents chkTransferCatEntries As System.Windows.Forms.CheckBox
    Public WithEvents chkDelEmptyEntries As System.Windows.Forms.CheckBox
    Public WithEvents chkAdjustPhrYPos As System.Windows.Forms.CheckBox
    Public WithEvents chkViewWithRigWro As System.Windows.Forms.CheckBox
    Public WithEvents chkViewWithInf As System.Windows.Forms.CheckBox
    Public WithEvents chkViewWithPuz As System.Windows.Forms.CheckBox
    Public WithEvents chkViewWithMed As System.Windows.Forms.CheckBox
    Public WithEvents chkViewWithIPA As System.Windows.Forms.CheckBox
    Public WithEvents lblDbgFontSize As System.Windows.Forms.Label
    Public WithEvents cboDbgFontSize As System.Windows.Forms.ComboBox
    Public WithEvents lblExpMin As System.Windows.Forms.Label
    Public WithEvents txtExpMin As System.Windows.Forms.TextBox
    Public WithEvents lblExpMax As System.Windows.Forms.Label
    Public WithEvents txtExpMax As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkShowImmediately = New System.Windows.Forms.CheckBox
        Me.chkViewRefreshPerm = New System.Windows.Forms.CheckBox
        Me.chkTransferCatEntries = New System.Windows.Forms.CheckBox
        Me.chkDelEmptyEntries = New System.Windows.Forms.CheckBox
        Me.chkAdjustPhrYPos = New System.Windows.Forms.CheckBox
        Me.chkViewWithRigWro = New System.Windows.Forms.CheckBox
        Me.chkViewWithInf = New System.Windows.Forms.CheckBox
        Me.chkViewWithPuz = New System.Windows.Forms.CheckBox
        Me.chkViewWithMed = New System.Windows.Forms.CheckBox
        Me.chkViewWithIPA = New System.Windows.Forms.CheckBox
        Me.lblDbgFontSize = New System.Windows.Forms.Label
        Me.cboDbgFontSize = New System.Windows.Forms.ComboBox
        Me.lblExpMin = New System.Windows.Forms.Label
        Me.txtExpMin = New System.Windows.Forms.TextBox
        Me.lblExpMax = New System.Windows.Forms.Label
        Me.txtExpMax = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkShowImmediately
        '
        Me.chkShowImmediately.Location = New System.Drawing.Point(12, 12)
        Me.chkShowImmediately.Name = "chkShowImmediately"
        Me.chkShowImmediately.Size = New System.Drawing.Size(440, 20)
        Me.chkShowImmediately.TabIndex = 0
        Me.chkShowImmediately.Text = "Anzeige sofort umstellen, wenn Bereiche ein- oder ausgeschaltet werden"
        '
        'chkViewRefreshPerm
        '
        Me.chkViewRefreshPerm.Location = New System.Drawing.Point(12, 36)
        Me.chkViewRefreshPerm.Name = "chkViewRefreshPerm"
        Me.chkViewRefreshPerm.Size = New System.Drawing.Size(440, 20)
        Me.chkViewRefreshPerm.TabIndex = 1
        Me.chkViewRefreshPerm.Text = "Vorschau bei jedem Tastendruck aktualisieren"
        '
        'chkTransferCatEntries
        '
        Me.chkTransferCatEntries.Location = New System.Drawing.Point(12, 60)
        Me.chkTransferCatEntries.Name = "chkTransferCatEntries"
        Me.chkTransferCatEntries.Size = New System.Drawing.Size(440, 20)
        Me.chkTransferCatEntries.TabIndex = 2
        Me.chkTransferCatEntries.Text = "Kategorien des aktuellen Eintrags in neue Einträge übernehmen"
        '
        'chkDelEmptyEntries
        '
        Me.chkDelEmptyEntries.Location = New System.Drawing.Point(12, 84)
        Me.chkDelEmptyEntries.Name = "chkDelEmptyEntries"
        Me.chkDelEmptyEntries.Size = New System.Drawing.Size(440, 20)
        Me.chkDelEmptyEntries.TabIndex = 3
        Me.chkDelEmptyEntries.Text = "Leere Einträge am Ende beim Schließen löschen"
        '
        'chkAdjustPhrYPos
        '
        Me.chkAdjustPhrYPos.Location = New System.Drawing.Point(12, 108)
        Me.chkAdjustPhrYPos.Name = "chkAdjustPhrYPos"
        Me.chkAdjustPhrYPos.Size = New System.Drawing.Size(440, 20)
        Me.chkAdjustPhrYPos.TabIndex = 4
        Me.chkAdjustPhrYPos.Text = "Sätze beider Sprachen in der Vorschau auf gleicher Höhe zeigen"
        '
        'chkViewWithRigWro
        '
        Me.chkViewWithRigWro.Location = New System.Drawing.Point(12, 132)
        Me.chkViewWithRigWro.Name = "chkViewWithRigWro"
        Me.chkViewWithRigWro.Size = New System.Drawing.Size(440, 20)
        Me.chkViewWithRigWro.TabIndex = 5
        Me.chkViewWithRigWro.Text = "Vorschau mit richtigen und falschen Antworten"
        '
        'chkViewWithInf
        '
        Me.chkViewWithInf.Location = New System.Drawing.Point(12, 156)
        Me.chkViewWithInf.Name = "chkViewWithInf"
        Me.chkViewWithInf.Size = New System.Drawing.Size(440, 20)
        Me.chkViewWithInf.TabIndex = 6
        Me.chkViewWithInf.Text = "Vorschau mit Informationen"
        '
        'chkViewWithPuz
        '
        Me.chkViewWithPuz.Location = New System.Drawing.Point(12, 180)
        Me.chkViewWithPuz.Name = "chkViewWithPuz"
        Me.chkViewWithPuz.Size = New System.Drawing.Size(440, 20)
        Me.chkViewWithPuz.TabIndex = 7
        Me.chkViewWithPuz.Text = "Vorschau mit Rätseltexten"
        '
        'chkViewWithMed
        '
        Me.chkViewWithMed.Location = New System.Drawing.Point(12, 204)
        Me.chkViewWithMed.Name = "chkViewWithMed"
        Me.chkViewWithMed.Size = New System.Drawing.Size(440, 20)
        Me.chkViewWithMed.TabIndex = 8
        Me.chkViewWithMed.Text = "Vorschau mit Media-Verweisen"
        '
        'chkViewWithIPA
        '
        Me.chkViewWithIPA.Location = New System.Drawing.Point(12, 228)
        Me.chkViewWithIPA.Name = "chkViewWithIPA"
        Me.chkViewWithIPA.Size = New System.Drawing.Size(440, 20)
        Me.chkViewWithIPA.TabIndex = 9
        Me.chkViewWithIPA.Text = "Vorschau mit Lautschrift"
        '
        'lblDbgFontSize
        '
        Me.lblDbgFontSize.Location = New System.Drawing.Point(12, 261)
        Me.lblDbgFontSize.Name = "lblDbgFontSize"
        Me.lblDbgFontSize.Size = New System.Drawing.Size(230, 18)
        Me.lblDbgFontSize.TabIndex = 10
        Me.lblDbgFontSize.Text = "Schriftgröße der Tabellen:"
        '
        'cboDbgFontSize
        '
        Me.cboDbgFontSize.Location = New System.Drawing.Point(250, 258)
        Me.cboDbgFontSize.Name = "cboDbgFontSize"
        Me.cboDbgFontSize.Size = New System.Drawing.Size(80, 21)
        Me.cboDbgFontSize.TabIndex = 11
        Me.cboDbgFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblExpMin
        '
        Me.lblExpMin.Location = New System.Drawing.Point(12, 291)
        Me.lblExpMin.Name = "lblExpMin"
        Me.lblExpMin.Size = New System.Drawing.Size(230, 18)
        Me.lblExpMin.TabIndex = 12
        Me.lblExpMin.Text = "Kleinste Schriftgröße der Vorschau:"
        '
        'txtExpMin
        '
        Me.txtExpMin.Location = New System.Drawing.Point(250, 288)
        Me.txtExpMin.Name = "txtExpMin"
        Me.txtExpMin.Size = New System.Drawing.Size(80, 20)
        Me.txtExpMin.TabIndex = 13
        '
        'lblExpMax
        '
        Me.lblExpMax.Location = New System.Drawing.Point(12, 321)
        Me.lblExpMax.Name = "lblExpMax"
        Me.lblExpMax.Size = New System.Drawing.Size(230, 18)
        Me.lblExpMax.TabIndex = 14
        Me.lblExpMax.Text = "Größte Schriftgröße der Vorschau:"
        '
        'txtExpMax
        '
        Me.txtExpMax.Location = New System.Drawing.Point(250, 318)
        Me.txtExpMax.Name = "txtExpMax"
        Me.txtExpMax.Size = New System.Drawing.Size(80, 20)
        Me.txtExpMax.TabIndex = 15
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(276, 358)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(367, 358)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmDBEditOpt
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(464, 395)
        Me.Controls.Add(Me.chkShowImmediately)
        Me.Controls.Add(Me.chkViewRefreshPerm)
        Me.Controls.Add(Me.chkTransferCatEntries)
        Me.Controls.Add(Me.chkDelEmptyEntries)
        Me.Controls.Add(Me.chkAdjustPhrYPos)
        Me.Controls.Add(Me.chkViewWithRigWro)
        Me.Controls.Add(Me.chkViewWithInf)
        Me.Controls.Add(Me.chkViewWithPuz)
        Me.Controls.Add(Me.chkViewWithMed)
        Me.Controls.Add(Me.chkViewWithIPA)
        Me.Controls.Add(Me.lblDbgFontSize)
        Me.Controls.Add(Me.cboDbgFontSize)
        Me.Controls.Add(Me.lblExpMin)
        Me.Controls.Add(Me.txtExpMin)
        Me.Controls.Add(Me.lblExpMax)
        Me.Controls.Add(Me.txtExpMax)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBEditOpt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen für das Bearbeiten"
        Me.ResumeLayout(False)
    End Sub

End Class
