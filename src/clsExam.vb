''' <summary>
''' The task grid of an exam, drawn in the box picture: one cell per task, the current one
''' framed. A worked task is filled; after the exam the colour tells how well it was answered.
''' </summary>
Friend Class clsExam

    Friend intCurTask As Integer
    Friend blnExamRunning As Boolean

    Private mintNTask As Integer
    Private meintTrainType As genuTT
    Private mintCols As Integer
    Private mintCellW As Integer
    Private mintCellH As Integer

    Friend Sub Initialize(ByVal vintNTask As Integer, ByVal veintTrainType As genuTT, ByVal vblnExamRunning As Boolean)
        mintNTask = vintNTask
        meintTrainType = veintTrainType
        blnExamRunning = vblnExamRunning
        intCurTask = 0
    End Sub

    Private Sub CalcGrid(ByVal vpic As PictureBox)
        Dim intW As Integer = MaxInt(vpic.ClientRectangle.Width, 1)
        Dim intH As Integer = MaxInt(vpic.ClientRectangle.Height, 1)
        Dim intRows As Integer
        If mintNTask < 1 Then Exit Sub
        ' Square-ish cells that fill the picture
        mintCols = MaxInt(CInt(Math.Ceiling(Math.Sqrt(mintNTask * intW / intH))), 1)
        intRows = CInt(Math.Ceiling(mintNTask / mintCols))
        mintCellW = MaxInt(intW \ mintCols, 1)
        mintCellH = MaxInt(intH \ MaxInt(intRows, 1), 1)
    End Sub

    Private Function CellRect(ByVal vintTask As Integer) As Rectangle
        Return New Rectangle(((vintTask - 1) Mod mintCols) * mintCellW, ((vintTask - 1) \ mintCols) * mintCellH, mintCellW - 1, mintCellH - 1)
    End Function

    ''' <summary>
    ''' The task at a point of the picture, -1 outside the tasks.
    ''' </summary>
    Friend Function TaskOfPos(ByVal vintX As Integer, ByVal vintY As Integer) As Integer
        Dim intTask As Integer
        If mintNTask < 1 Or mintCellW < 1 Or mintCellH < 1 Then Return -1
        If vintX < 0 Or vintY < 0 Or vintX >= mintCols * mintCellW Then Return -1
        intTask = (vintY \ mintCellH) * mintCols + (vintX \ mintCellW) + 1
        If intTask > mintNTask Then Return -1
        Return intTask
    End Function

    Private Function ColOfTask(ByVal vintTask As Integer) As Color
        ' The tasks of a training unit are its items; other forms have no per-task state here
        If mintNTask <> gAbfs.Count OrElse Not gAbfs.IsValidIndex(vintTask) Then Return Color.White
        With gAbfs.mAbf(vintTask)
            If .mintTry = 0 Then Return Color.White
            If blnExamRunning Then Return IIfCol(.mintBox >= 100, Color.LightSteelBlue, Color.LightBlue)
            If .mintMis >= 100 And .mintBox >= 100 Then Return gColors(clsColors.menuType.ResultPerfect)
            If .mintMis >= 50 Then Return gColors(clsColors.menuType.ResultMedium)
            Return gColors(clsColors.menuType.ResultBad)
        End With
    End Function

    Friend Sub Paint(ByVal g As Graphics, ByVal vpic As PictureBox, ByVal vToolTip As ToolTip)
        Dim intTask As Integer
        CalcGrid(vpic)
        g.Clear(vpic.BackColor)
        If mintNTask < 1 Then Exit Sub
        For intTask = 1 To mintNTask
            PaintTask(g, intTask)
        Next intTask
        vToolTip.SetToolTip(vpic, Tx("~1 / ~2", CultStr(MaxInt(intCurTask, 0)), CultStr(mintNTask)))
    End Sub

    ''' <summary>
    ''' Redraws the cells after the current task changed.
    ''' </summary>
    Friend Sub PaintCurTask(ByVal g As Graphics, ByVal vpic As PictureBox, ByVal vToolTip As ToolTip)
        Paint(g, vpic, vToolTip)
    End Sub

    Private Sub PaintTask(ByVal g As Graphics, ByVal vintTask As Integer)
        Dim rct As Rectangle = CellRect(vintTask)
        Using brs As New SolidBrush(ColOfTask(vintTask)), pen As New Pen(IIfCol(vintTask = intCurTask, Color.Red, Color.Gray), IIfSng(vintTask = intCurTask, 2, 1)), fnt As New Font(FontFamily.GenericSansSerif, 7), brsText As New SolidBrush(Color.Black)
            g.FillRectangle(brs, rct)
            g.DrawRectangle(pen, rct)
            If mintCellW > 12 And mintCellH > 10 Then g.DrawString(CultStr(vintTask), fnt, brsText, rct.X + 1, rct.Y + 1)
        End Using
    End Sub

End Class
