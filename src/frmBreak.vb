''' <summary>
''' Suggests a break when a unit has run for the break interval of the options; it shows how long
''' the break has lasted and ends with Weiter.
''' </summary>
Friend Class frmBreak
	Inherits System.Windows.Forms.Form

	Private mdtmBegin As Date

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub frmBreak_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		If Not Me.Visible Then
			tmrBreak.Enabled = False
			Exit Sub
		End If
		mdtmBegin = Now
		lblMsg.Text = Message()
		ShowTime()
		tmrBreak.Enabled = True
		SecureSetFocus(cmdOK)
	End Sub

	Protected Overridable Function Message() As String
		Return Tx(Ty("Sie lernen seit ~1 Minuten. Gönnen Sie sich eine kurze Pause!"), CultStr(CInt(gOptionsOpt.msngBreakMin)))
	End Function

	Private Sub ShowTime()
		Dim intS As Integer = CInt(Math.Floor(Now.Subtract(mdtmBegin).TotalSeconds))
		lblTime.Text = CultStr(intS \ 60) & ":" & Format(intS Mod 60, "00")
	End Sub

	Private Sub tmrBreak_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrBreak.Tick
		ShowTime()
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

End Class
