''' <summary>
''' Declares a class visible only within its assembly, with an empty body.
''' </summary>
Friend Class frmAudioEdit

End Class
