Partial Class frmOutput

End Class
