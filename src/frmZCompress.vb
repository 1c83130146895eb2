''' <summary>
''' Declares a Windows Forms window type that adds nothing to what Form provides.
''' </summary>
Friend Class frmZCompress
    Inherits System.Windows.Forms.Form

End Class
