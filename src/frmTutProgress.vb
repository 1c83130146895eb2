''' <summary>
''' The progress of the tutorial: its box graph and the count of entries per box.
''' </summary>
Friend Class frmTutProgress

    Private mblnActivated As Boolean
    Private mGraphData As clsGraphData
    Private mGraphState As New clsGraphState

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.TutProgress, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
    End Sub

    Private Sub frmTutProgress_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' The flag is reset by FormHide when OK hides the form, so the counts are refreshed each
        ' time the form is shown again.
        If mblnActivated Then Exit Sub
        mblnActivated = True
        MousePointerDefault()
        ShowProgress()
    End Sub

    ''' <summary>
    ''' Counts the boxes again and lists them.
    ''' </summary>
    Friend Sub ShowProgress()
        Dim sb As New Text.StringBuilder
        Dim objSys As clsSys = gTutorial.TutSys

        ' The graph state is recalculated before it is copied, so counts and graph follow the
        ' current results.
        gTutorial.CalcGraphState(gVF, gResults)
        mGraphState.CopyVocCount(gTutorial.GraphState, objSys)
        ' Index 0 holds the waiting entries, indexes 1 to mintNBox the boxes and mintNBox + 1 the
        ' learned ones; with 5 boxes the line lists 7 counts.
        sb.Append(Ty("Wartend§§") & ": " & CultStr(mGraphState.mintVocCount(0)))
        For intBox As Integer = 1 To objSys.mintNBox
            sb.Append(",  " & Tx(Ty("Fach ~1§§"), CultStr(intBox)) & ": " & CultStr(mGraphState.mintVocCount(intBox)))
        Next intBox
        sb.Append(",  " & Ty("Gelernt§§") & ": " & CultStr(mGraphState.mintVocCount(objSys.mintNBox + 1)))
        lblBoxes.Text = sb.ToString()

        mGraphData = New clsGraphData(picBox.BackColor)
        mGraphData.Calc(gGraphStyleTut, objSys.mintNBox, True, True, picBox.ClientRectangle.Width, picBox.ClientRectangle.Height, picBox.BackColor, 4)
        ' These state fields are reset for a still picture before the repaint is requested.
        mGraphState.mintHighlightBox = -1
        mGraphState.mblnJumping = False
        mGraphState.mblnVisible = True
        picBox.Invalidate()
    End Sub

    Private Sub picBox_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picBox.Paint
        ' Paint can come before ShowProgress has built the graph data; then nothing is drawn.
        If mGraphData Is Nothing Then Exit Sub
        mGraphState.Paint(e.Graphics, mGraphData, gGraphStyleTut, gTutorial.TutSys, True, False)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        FormHide(Me, modForms.genuForm.TutProgress, mblnActivated)
    End Sub

End Class
