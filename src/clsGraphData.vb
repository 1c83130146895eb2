''' <summary>
''' The geometry of the box graph for one picture size: columns 0 (supply) .. NBox + 1 (learned),
''' each mintBaseGapX wide, starting at msngPicXMin. Column i spans msngPicXMin + mintBaseWSum +
''' (i - 1) * mintBaseGapX to the next column.
''' </summary>
Friend Class clsGraphData

    Friend Enum genuGrFeed
        None = 0
        MarkSelBox = 3
    End Enum

    Friend mcolHighlight As Color
    Friend mintNBox As Integer = -1
    Friend mintClientRectWidth_px As Integer
    Friend mintClientRectHeight_px As Integer
    Friend mintBaseGapX As Integer
    Friend mintBaseWSum As Integer
    Friend msngPicXMin As Single
    ' Card size, the top of the piles and the height of a card's step in a pile
    Friend mintCardW As Integer
    Friend mintCardH As Integer
    Friend mintBaseY As Integer
    Friend mintCaptH As Integer
    Friend msngStepY As Single
    Friend mblnCapt As Boolean
    Friend mblnNums As Boolean
    Friend mcolBack As Color
    Friend meintFeed As genuGrFeed

    Friend Sub New(ByVal vcolHighlight As Color)
        mcolHighlight = vcolHighlight
    End Sub

    Friend Sub Calc(ByVal vStyle As clsGraphStyle, ByVal vintNBox As Integer, ByVal vblnCapt As Boolean, ByVal vblnNums As Boolean, ByVal vintWidth As Integer, ByVal vintHeight As Integer, ByVal vcolBack As Color, ByVal veintFeed As genuGrFeed)
        Dim intNCol As Integer
        mintNBox = vintNBox
        mintClientRectWidth_px = vintWidth
        mintClientRectHeight_px = vintHeight
        mblnCapt = vblnCapt
        mblnNums = vblnNums
        mcolBack = vcolBack
        meintFeed = veintFeed
        intNCol = MaxInt(vintNBox + 2, 1)
        mintBaseGapX = MaxInt(vintWidth \ intNCol, 4)
        mintBaseWSum = mintBaseGapX
        msngPicXMin = CSng((vintWidth - intNCol * mintBaseGapX) / 2)
        mintCardW = MaxInt(CInt(mintBaseGapX * 0.7), 2)
        mintCaptH = MinInt(14, vintHeight \ 5)
        mintCardH = MaxInt(MinInt(CInt(mintCardW * 0.6), vintHeight \ 4), 2)
        mintBaseY = vintHeight - mintCaptH - 2
        msngStepY = 3
    End Sub

    ''' <summary>
    ''' Left edge of the card of column vintBox.
    ''' </summary>
    Friend Function CardX(ByVal vintBox As Integer) As Single
        Return msngPicXMin + mintBaseWSum + (vintBox - 1) * mintBaseGapX + (mintBaseGapX - mintCardW) / 2.0F
    End Function

    ''' <summary>
    ''' Top of the uppermost card of a pile of vintCount cards (the piles are cut at the top of the
    ''' picture).
    ''' </summary>
    Friend Function CardY(ByVal vintCount As Integer) As Single
        Dim sngStep As Single = msngStepY
        Dim intMaxCards As Integer = MaxInt(CInt((mintBaseY - mintCardH) / sngStep), 1)
        Return mintBaseY - mintCardH - MinInt(MaxInt(vintCount - 1, 0), intMaxCards) * sngStep
    End Function

End Class
