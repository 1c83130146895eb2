''' <summary>
''' Windows form that records its own modForms.genuForm identifier and keeps two Boolean flags.
''' </summary>
Friend Class frmZReadVocVT2
    Inherits System.Windows.Forms.Form

	Private Const meintForm As modForms.genuForm = modForms.genuForm.ZReadVocVT2

	Dim mblnInitializeDone As Boolean

	Dim mblnActivated As Boolean

End Class
