''' <summary>
''' The controls that a training form shares with the learning engine: the box picture, the
''' control and statistics panels, the info line and the exam evaluation button.
''' </summary>
Friend Class clsAbfForm

    Friend mpicBox As PictureBox
    Friend mpanControls As Panel
    Friend mpanInfo As Panel
    Friend mlblShpInfo As Label
    Friend mcmdExamEval As Button

    Friend Sub New(ByVal vpicBox As PictureBox, ByVal vpanControls As Panel, ByVal vpanInfo As Panel, ByVal vlblShpInfo As Label, ByVal vcmdExamEval As Button)
        mpicBox = vpicBox
        mpanControls = vpanControls
        mpanInfo = vpanInfo
        mlblShpInfo = vlblShpInfo
        mcmdExamEval = vcmdExamEval
    End Sub

End Class
