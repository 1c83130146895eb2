''' <summary>
''' Measures the time of one question or answer; it can be paused (breaks, dialogs).
''' </summary>
Friend Class clsStopWatch

    Private mdtmStart As Date = Now
    Private mdtmPause As Date
    Private mblnPaused As Boolean

    ''' <summary>
    ''' Starts again with vdblSeconds already counted.
    ''' </summary>
    Friend Sub SWSet(ByVal vdblSeconds As Double)
        mdtmStart = Now.AddSeconds(-vdblSeconds)
        mblnPaused = False
    End Sub

    Friend Sub SWPause()
        If mblnPaused Then Exit Sub
        mdtmPause = Now
        mblnPaused = True
    End Sub

    ''' <summary>
    ''' The time of the pause does not count.
    ''' </summary>
    Friend Sub SWResume()
        If Not mblnPaused Then Exit Sub
        mdtmStart = mdtmStart.Add(Now.Subtract(mdtmPause))
        mblnPaused = False
    End Sub

    Friend ReadOnly Property SWPaused() As Boolean
        Get
            Return mblnPaused
        End Get
    End Property

    ''' <summary>
    ''' Seconds counted so far; with vdblMax above 0 at most vdblMax.
    ''' </summary>
    Friend Function SWTime(Optional ByVal vdblMax As Double = 0) As Double
        Dim dblTime As Double
        dblTime = If(mblnPaused, mdtmPause, Now).Subtract(mdtmStart).TotalSeconds
        If dblTime < 0 Then dblTime = 0
        If vdblMax > 0 And dblTime > vdblMax Then dblTime = vdblMax
        Return dblTime
    End Function

End Class
