''' <summary>
''' The end of a tutorial: what was learned.
''' </summary>
Friend Class frmTutEnd

    Private mblnActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.TutEnd, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
    End Sub

    Private Sub frmTutEnd_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus; the flag, reset by FormHide when OK
        ' hides the form, builds the text once per showing.
        If mblnActivated Then Exit Sub
        mblnActivated = True
        MousePointerDefault()
        ' The tutorial's own remark follows after one blank line.
        lblEnd.Text = Ty("Das Tutorium ist beendet.§§") & vbCrLf & vbCrLf & gTutorial.Remark(gVF, gResults)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        FormHide(Me, modForms.genuForm.TutEnd, mblnActivated)
    End Sub

End Class
