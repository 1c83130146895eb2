''' <summary>A date and time TextBox (kept by frmZWavTrim; it calls no member yet).</summary>
Friend Class clsTxtDate

End Class
