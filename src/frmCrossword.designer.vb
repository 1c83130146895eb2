Partial Class frmCrossword
    Inherits System.Windows.Forms.Form

    Public WithEvents vsbText As Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray
End Class
