''' <summary>
''' Brings the active gap of a pane into view: the scroll range from the current position to one
''' that shows the gap, walked by VsbMoveValue, and the place of the input box over the gap.
''' </summary>
Friend Class clsFillInFocus

    Private ReadOnly meintCT As genuCT
    Private ReadOnly mPic As PictureBox
    Private ReadOnly mVsb As ScrollBar
    Private mintFrom As Integer
    Private mintTo As Integer
    Private mintLastMax As Integer = -1
    Private mrectGap As Rectangle = Rectangle.Empty

    Friend Sub New(ByVal veintCT As genuCT, ByVal vPic As PictureBox, ByVal vVsb As ScrollBar)
        meintCT = veintCT
        mPic = vPic
        mVsb = vVsb
    End Sub

    Private Function CurValue() As Integer
        If mVsb Is Nothing Then Return 0
        Return mVsb.Value
    End Function

    ''' <summary>No move: the range starts and ends at the current position.</summary>
    Friend Sub Initialize()
        mintFrom = CurValue()
        mintTo = mintFrom
    End Sub

    ''' <summary>
    ''' Finds the gap of vFillIn (in the choice pane: choice vintActiveMChoice) in the layout of vVP
    ''' and the scroll position that shows it.
    ''' </summary>
    Friend Sub CalcRange(ByVal vVP As clsVP, ByVal vFillIn As clsFillIn, ByVal vintInsetY As Integer, ByVal vintActiveMChoice As Integer)
        Initialize()
        If vVP Is Nothing Then Exit Sub
        Dim gap As clsPrinGap = Nothing
        For k As Integer = 1 To vVP.mintNPrinGap
            Dim g As clsPrinGap = vVP.mPrinGap(k)
            If meintCT = genuCT.MC Then
                If g.mintFillIn = vintActiveMChoice Then gap = g
            ElseIf vVP.mPrePrin(g.mintPrePrin).mblnIsFillIn AndAlso vVP.FillIns IsNot Nothing AndAlso vVP.FillIns.FillIn(g.mintFillIn) Is vFillIn Then
                gap = g
            End If
            If gap IsNot Nothing Then Exit For
        Next
        If gap Is Nothing Then Exit Sub
        mrectGap = New Rectangle(gap.mintXPosMark, gap.mintYPos, gap.mintXEndMark - gap.mintXPosMark, gap.mintYEnd - gap.mintYPos)
        If mVsb Is Nothing OrElse Not vVP.mblnUseVsb Then Exit Sub
        Dim intVisible As Integer = Math.Max(mVsb.LargeChange, 1)
        Dim intMax As Integer = Math.Max(mVsb.Maximum - mVsb.LargeChange + 1, 0)
        If mrectGap.Top < mintFrom Or mrectGap.Bottom > mintFrom + intVisible Then
            mintTo = Math.Min(Math.Max(mrectGap.Top + mrectGap.Height \ 2 - intVisible \ 2, 0), intMax)
        End If
    End Sub

    ''' <summary>True while the scroll bar still has to move.</summary>
    Friend ReadOnly Property MoveVsb() As Boolean
        Get
            Return mintFrom <> mintTo
        End Get
    End Property

    ''' <summary>The scroll position at progress vsngProgress (0..1) of the move.</summary>
    Friend Function VsbMoveValue(ByVal vsngProgress As Single) As Integer
        Return CInt(mintFrom + (mintTo - mintFrom) * Math.Min(Math.Max(vsngProgress, 0), 1))
    End Function

    ''' <summary>Puts the input box over the gap (as it shows after the move).</summary>
    Friend Sub SetRtfBounds(ByVal rtf As RichTextBox, ByVal vintInsetX As Integer, ByVal vintInsetY As Integer)
        If mrectGap.IsEmpty Or mPic Is Nothing Then Exit Sub
        rtf.SetBounds(mPic.Left + vintInsetX + mrectGap.Left, mPic.Top + vintInsetY + mrectGap.Top - mintTo, _
                      Math.Max(mrectGap.Width, 40), Math.Max(mrectGap.Height, 12))
    End Sub

    ''' <summary>Goes back to the top when the text height of the pane has changed.</summary>
    Friend Sub ResetCurVsbIfMaxChanged()
        If mVsb Is Nothing Then Exit Sub
        If mVsb.Maximum <> mintLastMax Then
            mVsb.Value = mVsb.Minimum
            mintLastMax = mVsb.Maximum
        End If
        Initialize()
    End Sub

End Class
