''' <summary>
''' The unit is paused (timers and stop watches stand still) until Fortsetzen; it shows how long
''' the pause has lasted, as the break does.
''' </summary>
Friend Class frmPause
	Inherits frmBreak

	Public Sub New()
		MyBase.New()
		Me.Name = "frmPause"
		cmdOK.Text = "&Fortsetzen"
	End Sub

	Protected Overrides Function Message() As String
		Return Ty("Die Lerneinheit ist angehalten. Die Zeit läuft erst weiter, wenn Sie fortsetzen.")
	End Function

End Class
