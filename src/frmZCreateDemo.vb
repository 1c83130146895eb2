''' <summary>
''' Declares another Windows Forms window type that adds nothing to what Form provides.
''' </summary>
Friend Class frmZCreateDemo
    Inherits System.Windows.Forms.Form

End Class
