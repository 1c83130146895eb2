''' <summary>
''' The buttons of a training form's control panel: solve and grade buttons (for a line and, with
''' "2", for the whole entry), recording, and the buttons that show more info (cmdAddInfo) and
''' example sentences (cmdAddSent). Of those, even indices belong to the question, odd ones to the
''' answer; 0 and 1 show the first kind, 2 and 3 the second.
''' </summary>
Friend Class clsControlBlock

    Friend panPanel As Panel
    Friend cmdSolve As Button
    Friend cmdSolve2 As Button
    Friend cmdRight As Button
    Friend cmdRight2 As Button
    Friend cmdWrong As Button
    Friend cmdWrong2 As Button
    Friend cmdLearned As Button
    Friend cmdLearned2 As Button
    Friend cmdRecord As Button
    Friend cmdReplay As Button
    Friend cmdAddInfo(3) As Button
    Friend cmdAddSent(3) As Button

    ' Position of the next sentence or info to show in the question and answer; Integer.MaxValue
    ' when there is none
    Friend mintNextSentQ As Integer = Integer.MaxValue
    Friend mintNextSentA As Integer = Integer.MaxValue
    Friend mintNextInfoQ As Integer = Integer.MaxValue
    Friend mintNextInfoA As Integer = Integer.MaxValue

    Friend Shared Function IsInfoQ(ByVal vintIndex As Integer) As Boolean
        Return vintIndex Mod 2 = 0
    End Function

    Friend Shared Function IsInfo2(ByVal vintIndex As Integer) As Boolean
        Return vintIndex >= 2
    End Function

    Friend Shared Function IsSentQ(ByVal vintIndex As Integer) As Boolean
        Return vintIndex Mod 2 = 0
    End Function

    Friend Function cmdAddSentQ1() As Button
        Return cmdAddSent(0)
    End Function

    Friend Function cmdAddSentA1() As Button
        Return cmdAddSent(1)
    End Function

    Private Shared Sub EnableBtn(ByVal vcmd As Button, ByVal vblnEnabled As Boolean)
        If Not vcmd Is Nothing Then vcmd.Enabled = vblnEnabled
    End Sub

    ''' <summary>
    ''' vintN sentences can still be shown in the question: the first button for one, the second
    ''' for more than one.
    ''' </summary>
    Friend Sub EnableSentQ(ByVal vintN As Integer)
        EnableBtn(cmdAddSent(0), vintN > 0)
        EnableBtn(cmdAddSent(2), vintN > 1)
    End Sub

    Friend Sub EnableSentA(ByVal vintN As Integer, ByVal vblnAnswerVisible As Boolean)
        EnableBtn(cmdAddSent(1), vintN > 0 And vblnAnswerVisible)
        EnableBtn(cmdAddSent(3), vintN > 1 And vblnAnswerVisible)
    End Sub

    Friend Sub EnableInfoQ(ByVal vintN As Integer)
        EnableBtn(cmdAddInfo(0), vintN > 0)
        EnableBtn(cmdAddInfo(2), vintN > 1)
    End Sub

    Friend Sub EnableInfoA(ByVal vintN As Integer, Optional ByVal vblnAnswerVisible As Boolean = True)
        EnableBtn(cmdAddInfo(1), vintN > 0 And vblnAnswerVisible)
        EnableBtn(cmdAddInfo(3), vintN > 1 And vblnAnswerVisible)
    End Sub

    Friend Sub DisableInfo()
        EnableInfoQ(0)
        EnableInfoA(0, False)
        mintNextInfoQ = Integer.MaxValue
        mintNextInfoA = Integer.MaxValue
    End Sub

    Friend Sub DisableSent()
        EnableSentQ(0)
        EnableSentA(0, False)
        mintNextSentQ = Integer.MaxValue
        mintNextSentA = Integer.MaxValue
    End Sub

    Friend Sub EnableRecord(ByVal vblnEnabled As Boolean)
        EnableBtn(cmdRecord, vblnEnabled)
    End Sub

    Friend Sub EnableReplay(ByVal vblnEnabled As Boolean)
        EnableBtn(cmdReplay, vblnEnabled)
    End Sub

    ''' <summary>
    ''' Shows the first vintN info and sentence buttons of each row and hides the others.
    ''' </summary>
    Friend Sub ShowInfoAndSent(ByVal vintN As Integer)
        Dim intI As Integer
        For intI = 0 To 3
            If Not cmdAddInfo(intI) Is Nothing Then cmdAddInfo(intI).Visible = intI < vintN
            If Not cmdAddSent(intI) Is Nothing Then cmdAddSent(intI).Visible = intI < vintN
        Next intI
    End Sub

    ''' <summary>
    ''' Shows the recording buttons and the buttons that grade the whole entry.
    ''' </summary>
    Friend Sub ShowRecordAndCursor2()
        Dim cmd As Button
        For Each cmd In New Button() {cmdRecord, cmdReplay, cmdSolve2, cmdRight2, cmdWrong2, cmdLearned2}
            If Not cmd Is Nothing Then cmd.Visible = True
        Next cmd
    End Sub

End Class
