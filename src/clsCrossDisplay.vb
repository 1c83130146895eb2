''' <summary>
''' Draws a clsCrossField into a picture box: Calc fits the cells into the box, GetFieldPosition
''' turns a pixel into a cell, PaintAll and PaintField draw.
''' </summary>
Friend Class clsCrossDisplay

    ''' <summary>
    ''' Side of one square cell in pixels, set by Calc; while it is 0 nothing is painted and no
    ''' pixel maps to a cell.
    ''' </summary>
    Private mintCell_Px As Integer
    Private mintLeft_Px As Integer
    Private mintTop_Px As Integer
    ''' <summary>
    ''' Starts True, so nothing is painted until Calc or Refresh has run.
    ''' </summary>
    Private mblnHidden As Boolean = True

    ''' <summary>
    ''' Square cells as large as the box allows, the grid centred.
    ''' </summary>
    Friend Sub Calc(ByVal vField As clsCrossField, ByVal vintWidth_Px As Integer, ByVal vintHeight_Px As Integer)
        ' Calc also shows the grid again, as Refresh does.
        mblnHidden = False
        If vField.mintWidth <= 0 Or vField.mintHeight <= 0 Then
            mintCell_Px = 0
            Exit Sub
        End If
        ' The minus one leaves room for the border that DrawRectangle puts on the right and bottom
        ' edge of the last cell. Example: a 301 by 201 box with 10 by 5 cells gives Min(300 \ 10,
        ' 200 \ 5) = Min(30, 40) = 30. Max keeps at least one pixel when the box is too small.
        mintCell_Px = Math.Max(1, Math.Min((vintWidth_Px - 1) \ vField.mintWidth, (vintHeight_Px - 1) \ vField.mintHeight))
        ' Centres the grid. With the example, (301 - 300) \ 2 = 0. Max stops a negative offset
        ' when one-pixel cells overflow the box.
        mintLeft_Px = Math.Max(0, (vintWidth_Px - mintCell_Px * vField.mintWidth) \ 2)
        mintTop_Px = Math.Max(0, (vintHeight_Px - mintCell_Px * vField.mintHeight) \ 2)
    End Sub

    ''' <summary>
    ''' The cell under a pixel; 0, 0 (not a valid position) outside the grid.
    ''' </summary>
    Friend Sub GetFieldPosition(ByVal vField As clsCrossField, ByVal vintX_Px As Integer, ByVal vintY_Px As Integer, ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = 0
        rintY = 0
        If mintCell_Px <= 0 Then Exit Sub
        ' This check must come first: integer division truncates towards zero, so a pixel up to
        ' one cell left of or above the grid would otherwise map to cell 1.
        If vintX_Px < mintLeft_Px Or vintY_Px < mintTop_Px Then Exit Sub
        ' Example: cells of 30 px and a left offset of 0 put pixel 65 in cell 65 \ 30 + 1 = 3.
        rintX = (vintX_Px - mintLeft_Px) \ mintCell_Px + 1
        rintY = (vintY_Px - mintTop_Px) \ mintCell_Px + 1
        ' Pixels past the right or bottom edge give cells beyond the grid; any position that
        ' PositionIsValid rejects falls back to 0, 0.
        If Not vField.PositionIsValid(rintX, rintY) Then
            rintX = 0
            rintY = 0
        End If
    End Sub

    ''' <summary>
    ''' Shows the grid again after Hide.
    ''' </summary>
    Friend Sub Refresh()
        mblnHidden = False
    End Sub

    Friend Sub Hide()
        mblnHidden = True
    End Sub

    Friend Sub PaintAll(ByVal g As Graphics, ByVal vField As clsCrossField, ByVal vblnDeleteBridge As Boolean, ByVal vblnShowMistakes As Boolean)
        Dim intX, intY As Integer
        If mblnHidden Or mintCell_Px <= 0 Then Exit Sub
        For intY = 1 To vField.mintHeight
            For intX = 1 To vField.mintWidth
                ' PaintField repeats the hidden and cell-size checks, so it can also be called
                ' alone for one cell.
                PaintField(g, vField, intX, intY, vblnShowMistakes, vblnDeleteBridge)
            Next intX
        Next intY
    End Sub

    ''' <summary>
    ''' One cell: black cells dark (with the speaker symbol once shown), the cursor and the lit
    ''' cells coloured, found search words green; a written letter red when mistakes are shown and
    ''' it is wrong.
    ''' </summary>
    Friend Sub PaintField(ByVal g As Graphics, ByVal vField As clsCrossField, ByVal vintX As Integer, ByVal vintY As Integer, ByVal vblnShowMistakes As Boolean, ByVal vblnDeleteBridge As Boolean)
        Dim recCell As Rectangle
        Dim colBack As Color
        Dim chrText As Char
        Dim chrSolution As Char

        If mblnHidden Or mintCell_Px <= 0 Then Exit Sub
        If Not vField.PositionIsValid(vintX, vintY) Then Exit Sub
        recCell = New Rectangle(mintLeft_Px + (vintX - 1) * mintCell_Px, mintTop_Px + (vintY - 1) * mintCell_Px, mintCell_Px, mintCell_Px)
        chrText = vField.FieldText(vintX, vintY)
        chrSolution = vField(vintX, vintY)

        ' The background is chosen in order: block, bridge, plain. The status below then overrides
        ' it: the cursor on any cell, the highlight only on cells that are not blocks.
        If chrSolution = clsCrossField.FieldCharBlock Then
            colBack = Color.DimGray
        ElseIf vField.Bridge(vintX, vintY) > 0 Then
            colBack = Color.PaleGreen
        Else
            colBack = Color.White
        End If
        Select Case vField.FieldStatus(vintX, vintY)
            Case clsCrossField.menuStatus.Cursor
                colBack = SystemColors.Highlight
            Case clsCrossField.menuStatus.Highlight
                If chrSolution <> clsCrossField.FieldCharBlock Then colBack = Color.LightSkyBlue
        End Select

        Using brsBack As New SolidBrush(colBack)
            g.FillRectangle(brsBack, recCell)
        End Using
        ' The border is drawn after the fill so the grid line stays visible on coloured cells.
        g.DrawRectangle(Pens.Gray, recCell)

        ' Block cells hold no letter. Only a speaker that exists and is flagged visible is drawn
        ' on them.
        If chrSolution = clsCrossField.FieldCharBlock Then
            Dim objSpeaker As clsCrossFieldSpeaker = vField.Speaker(vintX, vintY)
            If objSpeaker IsNot Nothing Then
                If objSpeaker.mblnSpeakerVisible Then PaintSpeaker(g, recCell)
            End If
            Exit Sub
        End If

        ' Empty and space cells stay blank apart from their background.
        If chrText = clsCrossField.FieldCharSpace Or chrText = clsCrossField.FieldCharEmpty Then Exit Sub
        Dim colText As Color = Color.Black
        If vField.FieldStatus(vintX, vintY) = clsCrossField.menuStatus.Cursor Then colText = SystemColors.HighlightText
        ' Red for a mistake overrides the cursor's text colour.
        If vblnShowMistakes And chrText <> chrSolution Then colText = Color.Red
        ' The font height is 55 % of the cell, with at least 1 px. Example: a 30 px cell gives
        ' 16.5 px.
        Using fntCell As New Font("Arial", Math.Max(1.0!, mintCell_Px * 0.55!), FontStyle.Regular, GraphicsUnit.Pixel)
            Using brsText As New SolidBrush(colText)
                Using sfCenter As New StringFormat
                    sfCenter.Alignment = StringAlignment.Center
                    sfCenter.LineAlignment = StringAlignment.Center
                    g.DrawString(CStr(chrText), fntCell, brsText, recCell, sfCenter)
                End Using
            End Using
        End Using
    End Sub

    Private Sub PaintSpeaker(ByVal g As Graphics, ByVal vrecCell As Rectangle)
        Dim intW As Integer = vrecCell.Width
        Dim intX As Integer = vrecCell.Left
        Dim intY As Integer = vrecCell.Top
        ' Both axes are scaled by the width because cells are square. The body spans x 2 to 4 and
        ' y 4 to 6 tenths; the cone reaches x 7, with y from 2 to 8.
        Dim ptsSpeaker() As Point = { _
            New Point(intX + intW * 2 \ 10, intY + intW * 4 \ 10), New Point(intX + intW * 4 \ 10, intY + intW * 4 \ 10), _
            New Point(intX + intW * 7 \ 10, intY + intW * 2 \ 10), New Point(intX + intW * 7 \ 10, intY + intW * 8 \ 10), _
            New Point(intX + intW * 4 \ 10, intY + intW * 6 \ 10), New Point(intX + intW * 2 \ 10, intY + intW * 6 \ 10)}
        g.FillPolygon(Brushes.White, ptsSpeaker)
    End Sub

End Class
