''' <summary>
''' Declares a Windows Forms form; this declaration adds no members of its own.
''' </summary>
Friend Class frmCrossTmpSpeaker
    Inherits System.Windows.Forms.Form

End Class
