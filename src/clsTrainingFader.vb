''' <summary>
''' Fades the text of training pictures in or out (Superlearning): FadeFacOfPic gives the opacity
''' of a picture, 0 to 1, and a timer repaints the fading pictures until they are done.
''' </summary>
Friend Class clsTrainingFader

    Private Class clsFade
        Friend mpic As PictureBox
        Friend mdtmStart As Date
        Friend msngTime As Single
        Friend mblnOut As Boolean
    End Class

    Private mlstFade As New List(Of clsFade)
    Private WithEvents mtmr As New Timer

    Friend Sub New()
        mtmr.Interval = 50
    End Sub

    Friend Sub Clear()
        mtmr.Enabled = False
        mlstFade.Clear()
    End Sub

    Friend Sub AddFade(ByVal vpic As PictureBox, ByVal vsngTime As Single, ByVal vblnOut As Boolean)
        Dim objFade As clsFade = FadeOfPic(vpic)
        If objFade Is Nothing Then
            objFade = New clsFade
            objFade.mpic = vpic
            mlstFade.Add(objFade)
        End If
        objFade.mdtmStart = Now
        objFade.msngTime = vsngTime
        objFade.mblnOut = vblnOut
        vpic.Invalidate()
        mtmr.Enabled = True
    End Sub

    Private Function FadeOfPic(ByVal vpic As PictureBox) As clsFade
        For Each objFade As clsFade In mlstFade
            If objFade.mpic Is vpic Then Return objFade
        Next objFade
        Return Nothing
    End Function

    Private Shared Function Progress(ByVal vFade As clsFade) As Single
        If vFade.msngTime <= 0 Then Return 1
        Return CSng(MinMaxDbl(Now.Subtract(vFade.mdtmStart).TotalSeconds / vFade.msngTime, 0, 1))
    End Function

    ''' <summary>
    ''' 1 for a picture that is not fading or has faded in, 0 when it has faded out.
    ''' </summary>
    Friend Function FadeFacOfPic(ByVal vpic As PictureBox) As Single
        Dim objFade As clsFade = FadeOfPic(vpic)
        If objFade Is Nothing Then Return 1
        If objFade.mblnOut Then Return 1 - Progress(objFade)
        Return Progress(objFade)
    End Function

    Private Sub mtmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mtmr.Tick
        Dim intI As Integer
        Dim blnRunning As Boolean = False
        For intI = mlstFade.Count - 1 To 0 Step -1
            With mlstFade(intI)
                If Not .mpic.IsDisposed Then .mpic.Invalidate()
                If Progress(mlstFade(intI)) < 1 Then
                    blnRunning = True
                ElseIf Not .mblnOut Then
                    ' A picture faded in is shown normally again
                    mlstFade.RemoveAt(intI)
                End If
            End With
        Next intI
        If Not blnRunning Then mtmr.Enabled = False
    End Sub

End Class
