''' <summary>
''' The statistics panel of a training form: up to six rows (progress, points, percent, time,
''' speed, mark), each with a value label, a picture caption, a text caption and two lines. The
''' rows are given in the order the statistics are added, from row 1 on: the forms style rows 1 to
''' 5, and the designer's row 0 lies under row 1 and stays hidden.
''' </summary>
Friend Class clsUnitStat

    Private Enum menuStat
        Progress = 0
        Points = 1
        PerCent = 2
        Time = 3
        Speed = 4
        Mark = 5
    End Enum

    Private Const mintNSTAT As Integer = 6

    Private mpanPanel As Panel
    Private mlblInfo As New List(Of Label)
    Private mlblImgCapt As New List(Of Label)
    Private mlblCapt As New List(Of Label)
    Private mlblLinHor As New List(Of Label)
    Private mlblLinVert As New List(Of Label)

    ' Row of each statistic, -1 when not added
    Private mintRowOf(mintNSTAT - 1) As Integer
    Private mintNRow As Integer
    Private mblnTimeCopy As Boolean
    ' Stands in for a statistic that is not shown, so callers can always write to it
    Private mlblHidden As New Label

    Friend Sub New(ByVal vpanPanel As Panel)
        mpanPanel = vpanPanel
        Reset()
    End Sub

    Friend Sub InitAddLabels(ByVal vlblInfo As Label, ByVal vlblImgCapt As Label, ByVal vlblCapt As Label, ByVal vlblLinHor As Label, ByVal vlblLinVert As Label)
        mlblInfo.Add(vlblInfo)
        mlblImgCapt.Add(vlblImgCapt)
        mlblCapt.Add(vlblCapt)
        mlblLinHor.Add(vlblLinHor)
        mlblLinVert.Add(vlblLinVert)
    End Sub

    Friend Sub Reset()
        Dim intI As Integer
        For intI = 0 To mintNSTAT - 1
            mintRowOf(intI) = -1
        Next intI
        mintNRow = 0
        mblnTimeCopy = False
    End Sub

    Private Sub AddStat(ByVal veintStat As menuStat)
        If mintRowOf(veintStat) >= 0 Then Exit Sub
        mintNRow += 1
        mintRowOf(veintStat) = mintNRow
    End Sub

    Friend Sub AddProgress()
        AddStat(menuStat.Progress)
    End Sub
    Friend Sub AddPoints()
        AddStat(menuStat.Points)
    End Sub
    Friend Sub AddPerCent()
        AddStat(menuStat.PerCent)
    End Sub
    Friend Sub AddTime()
        AddStat(menuStat.Time)
    End Sub
    Friend Sub AddSpeed()
        AddStat(menuStat.Speed)
    End Sub
    Friend Sub AddMark()
        AddStat(menuStat.Mark)
    End Sub

    Friend ReadOnly Property HasProgress() As Boolean
        Get
            Return mintRowOf(menuStat.Progress) >= 0
        End Get
    End Property
    Friend ReadOnly Property HasPoints() As Boolean
        Get
            Return mintRowOf(menuStat.Points) >= 0
        End Get
    End Property
    Friend ReadOnly Property HasPerCent() As Boolean
        Get
            Return mintRowOf(menuStat.PerCent) >= 0
        End Get
    End Property
    Friend ReadOnly Property HasMark() As Boolean
        Get
            Return mintRowOf(menuStat.Mark) >= 0
        End Get
    End Property

    ''' <summary>
    ''' True when the time label holds a frozen copy of the time (after an exam) that the timer
    ''' must not overwrite.
    ''' </summary>
    Friend ReadOnly Property HasTimeCopy() As Boolean
        Get
            Return mblnTimeCopy
        End Get
    End Property

    Friend Sub TimeCopySet()
        mblnTimeCopy = True
    End Sub

    Private Function LabelOf(ByVal veintStat As menuStat) As Label
        Dim intRow As Integer = mintRowOf(veintStat)
        If intRow < 0 Or intRow >= mlblInfo.Count Then Return mlblHidden
        Return mlblInfo(intRow)
    End Function

    Friend ReadOnly Property lblProgress() As Label
        Get
            Return LabelOf(menuStat.Progress)
        End Get
    End Property

    Friend ReadOnly Property lblPerCent() As Label
        Get
            Return LabelOf(menuStat.PerCent)
        End Get
    End Property

    ''' <summary>
    ''' Gives each added statistic its row and caption, and hides the rows not used.
    ''' </summary>
    Friend Sub Show(ByVal vToolTip As ToolTip, ByVal vstrProgress As String, ByVal vstrPoints As String, ByVal vstrPerCent As String, ByVal vstrTime As String, ByVal vstrSpeed As String, ByVal vstrMark As String)
        Dim strCapt() As String = {vstrProgress, vstrPoints, vstrPerCent, vstrTime, vstrSpeed, vstrMark}
        Dim intStat As Integer
        Dim intRow As Integer
        For intRow = 0 To mlblInfo.Count - 1
            SetRowVisible(intRow, intRow >= 1 And intRow <= mintNRow)
        Next intRow
        For intStat = 0 To mintNSTAT - 1
            intRow = mintRowOf(intStat)
            If intRow >= 0 And intRow < mlblInfo.Count Then
                mlblCapt(intRow).Text = strCapt(intStat)
                mlblInfo(intRow).Text = ""
                If Not mlblImgCapt(intRow).ImageList Is Nothing AndAlso intStat < mlblImgCapt(intRow).ImageList.Images.Count Then
                    mlblImgCapt(intRow).ImageIndex = intStat
                End If
                vToolTip.SetToolTip(mlblImgCapt(intRow), strCapt(intStat))
                vToolTip.SetToolTip(mlblCapt(intRow), strCapt(intStat))
                vToolTip.SetToolTip(mlblInfo(intRow), strCapt(intStat))
            End If
        Next intStat
    End Sub

    Private Sub SetRowVisible(ByVal vintRow As Integer, ByVal vblnVisible As Boolean)
        mlblInfo(vintRow).Visible = vblnVisible
        mlblImgCapt(vintRow).Visible = vblnVisible
        mlblLinHor(vintRow).Visible = vblnVisible
        mlblLinVert(vintRow).Visible = vblnVisible
    End Sub

    Friend Sub ShowPoints(ByVal vintPoints As Integer)
        With LabelOf(menuStat.Points)
            .Text = CultStr(vintPoints)
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' The mark of an exam, 0 to 100.
    ''' </summary>
    Friend Sub ShowMark(ByVal vintMark As Integer)
        With LabelOf(menuStat.Mark)
            .Text = CultStr(vintMark) & "%"
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Sets the percent label's tooltip back to its caption.
    ''' </summary>
    Friend Sub ResetPerCentToolTip(ByVal vToolTip As ToolTip)
        Dim intRow As Integer = mintRowOf(menuStat.PerCent)
        If intRow < 0 Or intRow >= mlblInfo.Count Then Exit Sub
        vToolTip.SetToolTip(mlblInfo(intRow), mlblCapt(intRow).Text)
    End Sub

    ''' <summary>
    ''' Runs every timer tick: shows the time (left of the exam's limit, or used when there is no
    ''' limit) and the speed in items per minute. True when the time of a running exam is over;
    ''' the timer is then stopped.
    ''' </summary>
    Friend Function ExamTimer(ByVal vAbfs As clsAbfs, ByVal vUnitOpt As clsUnitOpt, ByVal vOptionsOpt As clsOptionsOpt, ByVal vtmr As Timer, ByVal vintNBox As Integer) As Boolean
        Dim dblUsed_s As Double
        Dim dblLeft_s As Double
        Dim blnLimit As Boolean
        dblUsed_s = Math.Max(Now.Subtract(vUnitOpt.mdtmExamOffsetDateTime).TotalSeconds, 0)
        blnLimit = vUnitOpt.mblnTimeUse And vUnitOpt.mblnExamRunning And vUnitOpt.msngExamTimeMin > 0
        If Not mblnTimeCopy Then
            If blnLimit Then
                dblLeft_s = Math.Max(vUnitOpt.msngExamTimeMin * 60 - dblUsed_s, 0)
                LabelOf(menuStat.Time).Text = TimeText(dblLeft_s)
            Else
                LabelOf(menuStat.Time).Text = TimeText(dblUsed_s)
            End If
            If dblUsed_s > 0 Then
                LabelOf(menuStat.Speed).Text = CultStr(CSng(Math.Round(vAbfs.CountTried / (dblUsed_s / 60), 1))) & "/min"
            End If
        End If
        If blnLimit AndAlso dblUsed_s >= vUnitOpt.msngExamTimeMin * 60 Then
            vtmr.Enabled = False
            Return True
        End If
        Return False
    End Function

    Private Shared Function TimeText(ByVal vdblSeconds As Double) As String
        Dim intS As Integer = CInt(Math.Floor(vdblSeconds))
        Return CultStr(intS \ 60) & ":" & Format(intS Mod 60, "00")
    End Function

End Class
