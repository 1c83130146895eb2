''' <summary>
''' One cell of the memo board: the entry it shows (mintAbfNum, 0 = empty cell), its side
''' (mshoPart 0 question, 1 answer), its image number (+ question image, - answer image), its
''' cell (mintPosX/Y; PosX -1 = taken off the board, PosY -1 = found by cheating), how often it
''' was turned, and where it is drawn: the card (F) and its face picture (P).
''' </summary>
Friend Class clsMemoCard

    Friend Enum menuState
        Normal = 0
        Invisible = 1
        Turned = 2
        TurnedAndRight = 3
    End Enum

    Friend mintAbfNum As Integer
    Friend mshoPart As Short
    Friend mshoWmfNum As Short
    Friend mintPosX As Integer
    Friend mintPosY As Integer
    Friend mintTry As Integer
    Friend meintState As menuState = menuState.Invisible
    Friend mintFLeft As Integer
    Friend mintFTop As Integer
    Friend mintFWidth As Integer
    Friend mintFHeight As Integer
    Friend mintPLeft As Integer
    Friend mintPTop As Integer
    Friend mintPWidth As Integer
    Friend mintPHeight As Integer

    Friend Sub SetFPos(ByVal vintLeft As Integer, ByVal vintTop As Integer, ByVal vintWidth As Integer, ByVal vintHeight As Integer)
        mintFLeft = vintLeft
        mintFTop = vintTop
        mintFWidth = vintWidth
        mintFHeight = vintHeight
    End Sub

    Friend Sub SetPPos(ByVal vintLeft As Integer, ByVal vintTop As Integer, ByVal vintWidth As Integer, ByVal vintHeight As Integer)
        mintPLeft = vintLeft
        mintPTop = vintTop
        mintPWidth = vintWidth
        mintPHeight = vintHeight
    End Sub

    ''' <summary>
    ''' A card taken off the board (or an empty cell) is wiped with the desk colour; a face-down
    ''' card shows a hatch (question and answer cards differ) or its image; a turned card is a
    ''' blank face for its text, coloured when the pair is found.
    ''' </summary>
    Friend Sub Paint(ByVal g As Graphics, ByVal vblnHatchVisible As Boolean)
        Dim recCard As New Rectangle(mintFLeft, mintFTop, mintFWidth, mintFHeight)
        If mintFWidth <= 0 Or mintFHeight <= 0 Then Exit Sub
        Select Case meintState
            Case menuState.Invisible
                Using brsDesk As New SolidBrush(gColors(clsColors.menuType.MemoDesk))
                    g.FillRectangle(brsDesk, recCard)
                End Using
            Case menuState.Normal
                Using brsDesk As New SolidBrush(gColors(clsColors.menuType.MemoDesk))
                    g.FillRectangle(brsDesk, recCard)
                End Using
                Dim recFace As New Rectangle(mintPLeft, mintPTop, mintPWidth, mintPHeight)
                If recFace.Width <= 0 Or recFace.Height <= 0 Then recFace = recCard
                Dim imgFace As Image = Nothing
                If Not vblnHatchVisible Then imgFace = frmMemoImages.ImageOfWmf(mshoWmfNum)
                If imgFace Is Nothing Then
                    Dim eintStyle As Drawing2D.HatchStyle = If(mshoPart = 0, Drawing2D.HatchStyle.DiagonalCross, Drawing2D.HatchStyle.LargeCheckerBoard)
                    Dim colFore As Color = If(mshoPart = 0, Color.SteelBlue, Color.IndianRed)
                    Using brsHatch As New Drawing2D.HatchBrush(eintStyle, colFore, Color.White)
                        g.FillRectangle(brsHatch, recFace)
                    End Using
                Else
                    g.DrawImage(imgFace, recFace)
                End If
                g.DrawRectangle(Pens.Black, recFace.Left, recFace.Top, recFace.Width - 1, recFace.Height - 1)
            Case menuState.Turned, menuState.TurnedAndRight
                Dim colFace As Color = Color.White
                If meintState = menuState.TurnedAndRight Then colFace = gColors(clsColors.menuType.MemoCardRight)
                Using brsFace As New SolidBrush(colFace)
                    g.FillRectangle(brsFace, recCard)
                End Using
                g.DrawRectangle(Pens.Black, recCard.Left, recCard.Top, recCard.Width - 1, recCard.Height - 1)
        End Select
    End Sub

End Class
