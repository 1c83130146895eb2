''' <summary>
''' The choice text that flies with the mouse while a multiple or large choice is dragged onto
''' its gap.
''' </summary>
Friend Class clsTrainingPicDrag

    Friend mstrText As String = ""
    Friend mfnt As Font = New Font(FontFamily.GenericSansSerif, 10)
    Friend mcolText As Color = Color.Black
    Friend mcolBack As Color = Color.White
    Friend mcolBorder As Color = Color.Gray

    ''' <summary>
    ''' The size the text needs, with a margin of 2 pixels round it.
    ''' </summary>
    Friend Function RequiredSize(ByVal g As Graphics) As Size
        Dim sizText As SizeF = g.MeasureString(IIfStr(mstrText = "", " ", mstrText), mfnt)
        Return New Size(CInt(Math.Ceiling(sizText.Width)) + 4, CInt(Math.Ceiling(sizText.Height)) + 4)
    End Function

    Friend Sub Paint(ByVal g As Graphics)
        Dim rct As RectangleF = g.VisibleClipBounds
        Using brsBack As New SolidBrush(mcolBack), brsText As New SolidBrush(mcolText), pen As New Pen(mcolBorder)
            g.FillRectangle(brsBack, rct)
            g.DrawRectangle(pen, 0, 0, rct.Width - 1, rct.Height - 1)
            g.DrawString(mstrText, mfnt, brsText, 2, 2)
        End Using
    End Sub

End Class
