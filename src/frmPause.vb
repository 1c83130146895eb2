''' <summary>
''' The unit is paused (timers and stop watches stand still) until Fortsetzen; it shows how long
''' the pause has lasted.
''' </summary>
Friend Class frmPause
	Inherits System.Windows.Forms.Form

	Private mdtmBegin As Date

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub frmPause_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		If Not Me.Visible Then
			tmrPause.Enabled = False
			Exit Sub
		End If
		mdtmBegin = Now
		lblMsg.Text = Ty("Die Lerneinheit ist angehalten. Die Zeit läuft erst weiter, wenn Sie fortsetzen.")
		ShowTime()
		tmrPause.Enabled = True
		SecureSetFocus(cmdOK)
	End Sub

	Private Sub ShowTime()
		Dim intS As Integer = CInt(Math.Floor(Now.Subtract(mdtmBegin).TotalSeconds))
		lblTime.Text = CultStr(intS \ 60) & ":" & Format(intS Mod 60, "00")
	End Sub

	Private Sub tmrPause_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPause.Tick
		ShowTime()
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

End Class
