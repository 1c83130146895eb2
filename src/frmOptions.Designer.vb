<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOptions
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer
	Public WithEvents chkInputOn As System.Windows.Forms.CheckBox
	Public WithEvents chkShowBox As System.Windows.Forms.CheckBox
	Public WithEvents chkShowStat As System.Windows.Forms.CheckBox
	Public WithEvents chkBoxAnim As System.Windows.Forms.CheckBox
	Public WithEvents chkBoxShowNums As System.Windows.Forms.CheckBox
	Public WithEvents chkMisThrowBack As System.Windows.Forms.CheckBox
	Public WithEvents chkSplitFate As System.Windows.Forms.CheckBox
	Public WithEvents chkSysChange As System.Windows.Forms.CheckBox
	Public WithEvents chkSysChangeSave As System.Windows.Forms.CheckBox
	Public WithEvents chkSolveOmit As System.Windows.Forms.CheckBox
	Public WithEvents chkShowSpecialChar As System.Windows.Forms.CheckBox
	Public WithEvents chkAnswerLinesShow As System.Windows.Forms.CheckBox
	Public WithEvents chkRateLimitUse As System.Windows.Forms.CheckBox
	Public WithEvents nudRateLimit As System.Windows.Forms.NumericUpDown
	Public WithEvents chkBreakOn As System.Windows.Forms.CheckBox
	Public WithEvents nudBreakMin As System.Windows.Forms.NumericUpDown
	Public WithEvents chkAutoSaveUnit As System.Windows.Forms.CheckBox
	Public WithEvents nudAutoSaveUnitMin As System.Windows.Forms.NumericUpDown
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.chkInputOn = New System.Windows.Forms.CheckBox
		Me.chkShowBox = New System.Windows.Forms.CheckBox
		Me.chkShowStat = New System.Windows.Forms.CheckBox
		Me.chkBoxAnim = New System.Windows.Forms.CheckBox
		Me.chkBoxShowNums = New System.Windows.Forms.CheckBox
		Me.chkMisThrowBack = New System.Windows.Forms.CheckBox
		Me.chkSplitFate = New System.Windows.Forms.CheckBox
		Me.chkSysChange = New System.Windows.Forms.CheckBox
		Me.chkSysChangeSave = New System.Windows.Forms.CheckBox
		Me.chkSolveOmit = New System.Windows.Forms.CheckBox
		Me.chkShowSpecialChar = New System.Windows.Forms.CheckBox
		Me.chkAnswerLinesShow = New System.Windows.Forms.CheckBox
		Me.chkRateLimitUse = New System.Windows.Forms.CheckBox
		Me.nudRateLimit = New System.Windows.Forms.NumericUpDown
		Me.chkBreakOn = New System.Windows.Forms.CheckBox
		Me.nudBreakMin = New System.Windows.Forms.NumericUpDown
		Me.chkAutoSaveUnit = New System.Windows.Forms.CheckBox
		Me.nudAutoSaveUnitMin = New System.Windows.Forms.NumericUpDown
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'chkInputOn
		'
		Me.chkInputOn.Location = New System.Drawing.Point(12, 12)
		Me.chkInputOn.Name = "chkInputOn"
		Me.chkInputOn.Size = New System.Drawing.Size(300, 20)
		Me.chkInputOn.TabIndex = 0
		Me.chkInputOn.Text = "Antwort eingeben (schriftlich)"
		'
		'chkShowBox
		'
		Me.chkShowBox.Location = New System.Drawing.Point(12, 36)
		Me.chkShowBox.Name = "chkShowBox"
		Me.chkShowBox.Size = New System.Drawing.Size(300, 20)
		Me.chkShowBox.TabIndex = 1
		Me.chkShowBox.Text = "Lernkartei anzeigen"
		'
		'chkShowStat
		'
		Me.chkShowStat.Location = New System.Drawing.Point(12, 60)
		Me.chkShowStat.Name = "chkShowStat"
		Me.chkShowStat.Size = New System.Drawing.Size(300, 20)
		Me.chkShowStat.TabIndex = 2
		Me.chkShowStat.Text = "Statistik anzeigen"
		'
		'chkBoxAnim
		'
		Me.chkBoxAnim.Location = New System.Drawing.Point(12, 84)
		Me.chkBoxAnim.Name = "chkBoxAnim"
		Me.chkBoxAnim.Size = New System.Drawing.Size(300, 20)
		Me.chkBoxAnim.TabIndex = 3
		Me.chkBoxAnim.Text = "Karten springen sichtbar"
		'
		'chkBoxShowNums
		'
		Me.chkBoxShowNums.Location = New System.Drawing.Point(12, 108)
		Me.chkBoxShowNums.Name = "chkBoxShowNums"
		Me.chkBoxShowNums.Size = New System.Drawing.Size(300, 20)
		Me.chkBoxShowNums.TabIndex = 4
		Me.chkBoxShowNums.Text = "Anzahl der Karten anzeigen"
		'
		'chkMisThrowBack
		'
		Me.chkMisThrowBack.Location = New System.Drawing.Point(12, 132)
		Me.chkMisThrowBack.Name = "chkMisThrowBack"
		Me.chkMisThrowBack.Size = New System.Drawing.Size(300, 20)
		Me.chkMisThrowBack.TabIndex = 5
		Me.chkMisThrowBack.Text = "Falsche Antwort: zurück in Fach 1"
		'
		'chkSplitFate
		'
		Me.chkSplitFate.Location = New System.Drawing.Point(12, 156)
		Me.chkSplitFate.Name = "chkSplitFate"
		Me.chkSplitFate.Size = New System.Drawing.Size(300, 20)
		Me.chkSplitFate.TabIndex = 6
		Me.chkSplitFate.Text = "Teile einer Vokabel einzeln bewerten"
		'
		'chkSysChange
		'
		Me.chkSysChange.Location = New System.Drawing.Point(12, 180)
		Me.chkSysChange.Name = "chkSysChange"
		Me.chkSysChange.Size = New System.Drawing.Size(300, 20)
		Me.chkSysChange.TabIndex = 7
		Me.chkSysChange.Text = "Lernsystem an den Lernerfolg anpassen"
		'
		'chkSysChangeSave
		'
		Me.chkSysChangeSave.Location = New System.Drawing.Point(12, 204)
		Me.chkSysChangeSave.Name = "chkSysChangeSave"
		Me.chkSysChangeSave.Size = New System.Drawing.Size(300, 20)
		Me.chkSysChangeSave.TabIndex = 8
		Me.chkSysChangeSave.Text = "Angepasstes Lernsystem speichern"
		'
		'chkSolveOmit
		'
		Me.chkSolveOmit.Location = New System.Drawing.Point(12, 228)
		Me.chkSolveOmit.Name = "chkSolveOmit"
		Me.chkSolveOmit.Size = New System.Drawing.Size(300, 20)
		Me.chkSolveOmit.TabIndex = 9
		Me.chkSolveOmit.Text = "Bewerten ohne vorheriges Lösen"
		'
		'chkShowSpecialChar
		'
		Me.chkShowSpecialChar.Location = New System.Drawing.Point(12, 252)
		Me.chkShowSpecialChar.Name = "chkShowSpecialChar"
		Me.chkShowSpecialChar.Size = New System.Drawing.Size(300, 20)
		Me.chkShowSpecialChar.TabIndex = 10
		Me.chkShowSpecialChar.Text = "Sonderzeichen anzeigen"
		'
		'chkAnswerLinesShow
		'
		Me.chkAnswerLinesShow.Location = New System.Drawing.Point(12, 276)
		Me.chkAnswerLinesShow.Name = "chkAnswerLinesShow"
		Me.chkAnswerLinesShow.Size = New System.Drawing.Size(300, 20)
		Me.chkAnswerLinesShow.TabIndex = 11
		Me.chkAnswerLinesShow.Text = "Zahl der Antwortzeilen anzeigen"
		'
		'chkRateLimitUse
		'
		Me.chkRateLimitUse.Location = New System.Drawing.Point(12, 300)
		Me.chkRateLimitUse.Name = "chkRateLimitUse"
		Me.chkRateLimitUse.Size = New System.Drawing.Size(230, 20)
		Me.chkRateLimitUse.TabIndex = 12
		Me.chkRateLimitUse.Text = "Richtig ab Bewertung (%):"
		'
		'nudRateLimit
		'
		Me.nudRateLimit.Location = New System.Drawing.Point(248, 300)
		Me.nudRateLimit.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
		Me.nudRateLimit.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me.nudRateLimit.Name = "nudRateLimit"
		Me.nudRateLimit.Size = New System.Drawing.Size(64, 20)
		Me.nudRateLimit.TabIndex = 13
		'
		'chkBreakOn
		'
		Me.chkBreakOn.Location = New System.Drawing.Point(12, 324)
		Me.chkBreakOn.Name = "chkBreakOn"
		Me.chkBreakOn.Size = New System.Drawing.Size(230, 20)
		Me.chkBreakOn.TabIndex = 14
		Me.chkBreakOn.Text = "Pause vorschlagen nach (Minuten):"
		'
		'nudBreakMin
		'
		Me.nudBreakMin.Location = New System.Drawing.Point(248, 324)
		Me.nudBreakMin.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
		Me.nudBreakMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudBreakMin.Name = "nudBreakMin"
		Me.nudBreakMin.Size = New System.Drawing.Size(64, 20)
		Me.nudBreakMin.TabIndex = 15
		'
		'chkAutoSaveUnit
		'
		Me.chkAutoSaveUnit.Location = New System.Drawing.Point(12, 348)
		Me.chkAutoSaveUnit.Name = "chkAutoSaveUnit"
		Me.chkAutoSaveUnit.Size = New System.Drawing.Size(230, 20)
		Me.chkAutoSaveUnit.TabIndex = 16
		Me.chkAutoSaveUnit.Text = "Lektion speichern alle (Minuten):"
		'
		'nudAutoSaveUnitMin
		'
		Me.nudAutoSaveUnitMin.Location = New System.Drawing.Point(248, 348)
		Me.nudAutoSaveUnitMin.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
		Me.nudAutoSaveUnitMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudAutoSaveUnitMin.Name = "nudAutoSaveUnitMin"
		Me.nudAutoSaveUnitMin.Size = New System.Drawing.Size(64, 20)
		Me.nudAutoSaveUnitMin.TabIndex = 17
		'
		'cmdOK
		'
		Me.cmdOK.Location = New System.Drawing.Point(136, 380)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(84, 28)
		Me.cmdOK.TabIndex = 18
		Me.cmdOK.Text = "OK"
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(228, 380)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(84, 28)
		Me.cmdCancel.TabIndex = 19
		Me.cmdCancel.Text = "Abbrechen"
		'
		'frmOptions
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(324, 420)
		Me.Controls.Add(Me.chkInputOn)
		Me.Controls.Add(Me.chkShowBox)
		Me.Controls.Add(Me.chkShowStat)
		Me.Controls.Add(Me.chkBoxAnim)
		Me.Controls.Add(Me.chkBoxShowNums)
		Me.Controls.Add(Me.chkMisThrowBack)
		Me.Controls.Add(Me.chkSplitFate)
		Me.Controls.Add(Me.chkSysChange)
		Me.Controls.Add(Me.chkSysChangeSave)
		Me.Controls.Add(Me.chkSolveOmit)
		Me.Controls.Add(Me.chkShowSpecialChar)
		Me.Controls.Add(Me.chkAnswerLinesShow)
		Me.Controls.Add(Me.chkRateLimitUse)
		Me.Controls.Add(Me.nudRateLimit)
		Me.Controls.Add(Me.chkBreakOn)
		Me.Controls.Add(Me.nudBreakMin)
		Me.Controls.Add(Me.chkAutoSaveUnit)
		Me.Controls.Add(Me.nudAutoSaveUnitMin)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Optionen"
		Me.ResumeLayout(False)
	End Sub
End Class
