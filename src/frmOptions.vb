''' <summary>
''' The training options of the user (gOptionsOpt) that a unit asks for: input, box and
''' statistics, rating, learning system, breaks and saving. OK saves them in the user's folder.
''' </summary>
Friend Class frmOptions
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Each time the form becomes visible, the boxes are filled anew from gOptionsOpt, so they
	''' never show edits left over from an earlier Cancel.
	''' </summary>
	Private Sub frmOptions_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		' Hiding the form also raises VisibleChanged, and then there is nothing to load.
		If Not Me.Visible Then Exit Sub
		chkInputOn.Checked = gOptionsOpt.mblnInputOn
		chkShowBox.Checked = gOptionsOpt.mblnShowBox
		chkShowStat.Checked = gOptionsOpt.mblnShowStat
		chkBoxAnim.Checked = gOptionsOpt.mblnBoxAnim
		chkBoxShowNums.Checked = gOptionsOpt.mblnBoxShowNums
		chkMisThrowBack.Checked = gOptionsOpt.mblnMisThrowBack
		chkSplitFate.Checked = gOptionsOpt.mblnSplitFate
		chkSysChange.Checked = gOptionsOpt.mblnSysChange
		chkSysChangeSave.Checked = gOptionsOpt.mblnSysChangeSave
		chkSolveOmit.Checked = gOptionsOpt.mblnSolveOmit
		chkShowSpecialChar.Checked = gOptionsOpt.mblnShowSpecialChar
		chkAnswerLinesShow.Checked = gOptionsOpt.mblnAnswerLinesShow
		chkRateLimitUse.Checked = gOptionsOpt.mblnRateLimitUse
		' The stored value is clamped to 0..100 before it is assigned, so a stored 150 shows as
		' 100 and is saved as 100 on OK.
		nudRateLimit.Value = CDec(MinMaxDbl(gOptionsOpt.mshoRateLimit, 0, 100))
		chkBreakOn.Checked = gOptionsOpt.mblnBreakOn
		' The break length is clamped to 1..240 minutes, so a stored 0 appears as 1.
		nudBreakMin.Value = CDec(MinMaxDbl(gOptionsOpt.msngBreakMin, 1, 240))
		chkAutoSaveUnit.Checked = gOptionsOpt.mblnAutoSaveUnit
		nudAutoSaveUnitMin.Value = CDec(MinMaxDbl(gOptionsOpt.mshoAutoSaveUnitMin, 1, 120))
		' Setting Checked to its current value raises no CheckedChanged, so the number boxes are
		' enabled here explicitly.
		EnableNumbers()
	End Sub

	''' <summary>
	''' A number is set only when its option is on.
	''' </summary>
	Private Sub EnableNumbers()
		nudRateLimit.Enabled = chkRateLimitUse.Checked
		nudBreakMin.Enabled = chkBreakOn.Checked
		nudAutoSaveUnitMin.Enabled = chkAutoSaveUnit.Checked
	End Sub

	''' <summary>
	''' This one handler serves all three check boxes that each own a number box.
	''' </summary>
	Private Sub chkNumber_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRateLimitUse.CheckedChanged, chkBreakOn.CheckedChanged, chkAutoSaveUnit.CheckedChanged
		EnableNumbers()
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		gOptionsOpt.mblnInputOn = chkInputOn.Checked
		gOptionsOpt.mblnShowBox = chkShowBox.Checked
		gOptionsOpt.mblnShowStat = chkShowStat.Checked
		gOptionsOpt.mblnBoxAnim = chkBoxAnim.Checked
		gOptionsOpt.mblnBoxShowNums = chkBoxShowNums.Checked
		gOptionsOpt.mblnMisThrowBack = chkMisThrowBack.Checked
		gOptionsOpt.mblnSplitFate = chkSplitFate.Checked
		gOptionsOpt.mblnSysChange = chkSysChange.Checked
		gOptionsOpt.mblnSysChangeSave = chkSysChangeSave.Checked
		gOptionsOpt.mblnSolveOmit = chkSolveOmit.Checked
		gOptionsOpt.mblnShowSpecialChar = chkShowSpecialChar.Checked
		gOptionsOpt.mblnAnswerLinesShow = chkAnswerLinesShow.Checked
		gOptionsOpt.mblnRateLimitUse = chkRateLimitUse.Checked
		gOptionsOpt.mshoRateLimit = CShort(nudRateLimit.Value)
		gOptionsOpt.mblnBreakOn = chkBreakOn.Checked
		' The break minutes are kept as Single, while the other two numbers are converted to
		' Short.
		gOptionsOpt.msngBreakMin = CSng(nudBreakMin.Value)
		gOptionsOpt.mblnAutoSaveUnit = chkAutoSaveUnit.Checked
		gOptionsOpt.mshoAutoSaveUnitMin = CShort(nudAutoSaveUnitMin.Value)
		' gOptionsOpt is complete before this call, so the saved options match every box on the
		' form.
		gOptionsOpt.SaveVT3(clsFile.menuLocation.Personal, gUser)
		Me.DialogResult = DialogResult.OK
		Me.Close()
	End Sub

	''' <summary>
	''' Nothing is written to gOptionsOpt, and the next showing reloads the boxes from it.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

End Class
