''' <summary>
''' What the box graph shows: the number of items in each column (0 = supply, 1..NBox boxes,
''' NBox + 1 learned), the highlighted box, and a card jumping from one box to another.
''' </summary>
Friend Class clsGraphState

    Friend mblnVisible As Boolean
    Friend mblnJumping As Boolean
    Friend mintHighlightBox As Integer = -1
    ''' <summary>
    ''' One count per column, 0 (supply) through mintNBOX_MAX + 1 (learned), so the array fits the
    ''' largest box count whatever the file uses.
    ''' </summary>
    Friend mintVocCount(clsSys.mintNBOX_MAX + 1) As Integer

    ''' <summary>
    ''' Resets the counts, the highlight and the jumping flag, but leaves mblnVisible as it is.
    ''' </summary>
    Friend Sub Clear()
        Array.Clear(mintVocCount, 0, mintVocCount.Length)
        mintHighlightBox = -1
        mblnJumping = False
    End Sub

    Friend Sub CopyVocCount(ByVal vSource As clsGraphState, ByVal vSys As clsSys)
        Dim intBox As Integer
        If vSource Is Nothing Then Exit Sub
        ' Copies only the columns the file uses, capped by the array size; with mintNBox = 5,
        ' columns 0 to 6 are copied.
        For intBox = 0 To MinInt(vSys.mintNBox + 1, clsSys.mintNBOX_MAX + 1)
            mintVocCount(intBox) = vSource.mintVocCount(intBox)
        Next intBox
    End Sub

    Friend Sub Paint(ByVal g As Graphics, ByVal vData As clsGraphData, ByVal vStyle As clsGraphStyle, ByVal vSys As clsSys, ByVal vblnCapt As Boolean, ByVal vblnTop As Boolean)
        Dim intBox As Integer
        If Not mblnVisible Or vData Is Nothing Or vSys Is Nothing Then Exit Sub
        ' clsGraphData.mintNBox stays -1 until Calc has run, so nothing is painted before the
        ' geometry is known.
        If vData.mintNBox < 0 Then Exit Sub
        g.Clear(vData.mcolBack)
        For intBox = 0 To MinInt(vSys.mintNBox + 1, clsSys.mintNBOX_MAX + 1)
            PaintPile(g, vData, vStyle, vSys, intBox, mintVocCount(intBox), vblnCapt)
        Next intBox
    End Sub

    Private Sub PaintPile(ByVal g As Graphics, ByVal vData As clsGraphData, ByVal vStyle As clsGraphStyle, ByVal vSys As clsSys, ByVal vintBox As Integer, ByVal vintCount As Integer, ByVal vblnCapt As Boolean)
        Dim sngX As Single = vData.CardX(vintBox)
        Dim intI As Integer
        ' At most 40 cards are drawn per pile, and CardY also stops piles at the top of the
        ' picture.
        Dim intShown As Integer = MinInt(MaxInt(vintCount, 0), 40)
        ' A pile is coloured with the highlight only when mintHighlightBox is not negative, names
        ' this column and the pile is not empty.
        Dim colCard As Color = IIfCol(vintBox = Math.Abs(mintHighlightBox) And mintHighlightBox >= 0 And vintCount > 0, vData.mcolHighlight, vStyle.mcolCard)
        Using brsCard As New SolidBrush(colCard), penBorder As New Pen(vStyle.mcolCardBorder), brsText As New SolidBrush(vStyle.mcolText), fnt As New Font(FontFamily.GenericSansSerif, 7)
            ' The box under the pile
            Using penBox As New Pen(vStyle.mcolBox, 2)
                g.DrawLine(penBox, sngX - 2, vData.mintBaseY + 1, sngX + vData.mintCardW + 2, vData.mintBaseY + 1)
            End Using
            For intI = 1 To intShown
                Dim sngY As Single = vData.CardY(intI)
                g.FillRectangle(brsCard, sngX, sngY, vData.mintCardW, vData.mintCardH)
                g.DrawRectangle(penBorder, sngX, sngY, vData.mintCardW, vData.mintCardH)
            Next intI
            ' And binds tighter than Or, so the count is drawn on a non-empty pile when numbers or
            ' captions are on. It sits on the topmost drawn card, so 100 items print "100" on card
            ' 40.
            If vintCount > 0 And vData.mblnNums Or vintCount > 0 And vblnCapt Then
                g.DrawString(CultStr(vintCount), fnt, brsText, sngX + 1, vData.CardY(intShown) + 1)
            End If
            If vblnCapt Then
                g.DrawString(vStyle.BoxCapt(vintBox, vSys.mintNBox), fnt, brsText, sngX, vData.mintBaseY + 3)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows a card flying from box vintFrom to box vintTo in vsngAnimLen seconds (two cards when
    ''' vblnDouble). vintN is the number of cards that move.
    ''' </summary>
    Friend Sub Jump(ByVal g As Graphics, ByVal vData As clsGraphData, ByVal vStyle As clsGraphStyle, ByVal vblnNums As Boolean, ByVal vintFrom As Integer, ByVal vintTo As Integer, ByVal vintN As Integer, ByVal vblnDouble As Boolean, ByVal vsngAnimLen As Single)
        Dim intStep As Integer
        Dim intNStep As Integer
        Dim sngX0, sngY0, sngX1, sngY1, sngX, sngY As Single
        Dim dblT As Double
        If Not mblnVisible Or vData Is Nothing Or vintFrom = vintTo Then Exit Sub
        If vintFrom < 0 Or vintTo < 0 Or vintFrom > clsSys.mintNBOX_MAX + 1 Or vintTo > clsSys.mintNBOX_MAX + 1 Then Exit Sub
        ' Jump draws the flying card but leaves mintVocCount as it is.
        mblnJumping = True
        sngX0 = vData.CardX(vintFrom)
        ' The card starts at the top of the source pile and lands one step above the destination
        ' pile's top card.
        sngY0 = vData.CardY(mintVocCount(vintFrom))
        sngX1 = vData.CardX(vintTo)
        sngY1 = vData.CardY(mintVocCount(vintTo) + 1)
        ' About 25 frames per second, from 1 to 50 frames. With 0.6 s that gives 15 frames of 40
        ' ms each, and with 4 s it gives 50 frames of 80 ms.
        intNStep = MinMaxInt(CInt(vsngAnimLen * 25), 1, 50)
        Using brsCard As New SolidBrush(vData.mcolHighlight), penBorder As New Pen(vStyle.mcolCardBorder), brsBack As New SolidBrush(vData.mcolBack)
            For intStep = 1 To intNStep
                dblT = intStep / intNStep
                sngX = CSng(sngX0 + (sngX1 - sngX0) * dblT)
                ' A card flies in an arc over the boxes
                sngY = CSng(sngY0 + (sngY1 - sngY0) * dblT - Math.Sin(dblT * Math.PI) * vData.mintCardH * 2)
                g.FillRectangle(brsCard, sngX, sngY, vData.mintCardW, vData.mintCardH)
                g.DrawRectangle(penBorder, sngX, sngY, vData.mintCardW, vData.mintCardH)
                If vblnDouble Then g.DrawRectangle(penBorder, sngX + 2, sngY - 2, vData.mintCardW, vData.mintCardH)
                ' The sleep blocks the calling thread for the whole animation.
                Threading.Thread.Sleep(CInt(1000 * vsngAnimLen / intNStep))
                ' The erased area reaches past the border and the second card's offset of +2/-2 so
                ' that no trace stays between frames.
                g.FillRectangle(brsBack, sngX - 1, sngY - 3, vData.mintCardW + 4, vData.mintCardH + 5)
            Next intStep
        End Using
        mblnJumping = False
    End Sub

    Friend Sub SaveVT3(ByVal bwr As IO.BinaryWriter)
        Dim intI As Integer
        ' The whole array is written whatever the box count, so LoadVT3 must read exactly as many
        ' Int32 values.
        For intI = 0 To mintVocCount.Length - 1
            bwr.Write(mintVocCount(intI))
        Next intI
    End Sub

    Friend Sub LoadVT3(ByVal brd As IO.BinaryReader)
        Dim intI As Integer
        For intI = 0 To mintVocCount.Length - 1
            mintVocCount(intI) = brd.ReadInt32
        Next intI
    End Sub

End Class
