Partial Class frmTraining
	Inherits System.Windows.Forms.Form
	
End Class
