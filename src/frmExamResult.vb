''' <summary>
''' Shows the mark of an evaluated exam (gNotify.ExamResult_mintExamMark, 0 to 100) with its
''' colour and the points.
''' </summary>
Friend Class frmExamResult
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub frmExamResult_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		Dim intMark As Integer
		If Not Me.Visible Then Exit Sub
		intMark = gNotify.ExamResult_mintExamMark
		lblMark.Text = CultStr(intMark) & "%"
		lblMark.BackColor = ColOfMark(intMark)
		lblPoints.Text = Tx(Ty("Punkte: ~1"), CultStr(gUnitOpt.mintPoints))
		SecureSetFocus(cmdOK)
	End Sub

	''' <summary>
	''' The colour of a mark as the training shows percents: 100 perfect, from the rate limit (80
	''' without one) good, from 50 medium, else bad.
	''' </summary>
	Private Shared Function ColOfMark(ByVal vintMark As Integer) As Color
		Dim intLimit As Integer = IIfInt(gOptionsOpt.mblnRateLimitUse, gOptionsOpt.mshoRateLimit, 80)
		If vintMark >= 100 Then Return gColors(clsColors.menuType.ResultPerfect)
		If vintMark >= intLimit Then Return gColors(clsColors.menuType.ResultGood)
		If vintMark >= 50 Then Return gColors(clsColors.menuType.ResultMedium)
		Return gColors(clsColors.menuType.ResultBad)
	End Function

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

End Class
