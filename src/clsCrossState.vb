''' <summary>
''' Where the user is in a puzzle: the cursor and its step, the fix point of a word-search track,
''' the lit cells, the words under the cursor and the word shown in each direction's text pane.
''' </summary>
Friend Class clsCrossState

    Friend mintCurX As Integer
    Friend mintCurY As Integer
    Friend mintCurDx As Integer
    Friend mintCurDy As Integer
    ' 0, 0 = no fix point
    Friend mintFixX As Integer
    Friend mintFixY As Integer
    Friend meintCurDirec As clsCrossAbf.menuDirec
    ' Word shown in the text pane of each direction (0 = none)
    Friend mintDispText(3) As Integer
    ' Lit cells, 1-based
    Friend mintNLight As Integer
    Friend mintLightX() As Integer = New Integer() {0}
    Friend mintLightY() As Integer = New Integer() {0}
    ' Words under the cursor, 1-based
    Friend mintNWords As Integer
    Friend mintWord() As Integer = New Integer() {0}
    Friend mblnDeleteBridge As Boolean
    Friend mintLastCharHelpX As Integer
    Friend mintLastCharHelpY As Integer

    Friend Sub SetCur(ByVal vintX As Integer, ByVal vintY As Integer)
        mintCurX = vintX
        mintCurY = vintY
    End Sub

    Friend Sub SetDiff(ByVal vintDx As Integer, ByVal vintDy As Integer)
        mintCurDx = vintDx
        mintCurDy = vintDy
    End Sub

    Friend Sub SetFix(ByVal vintX As Integer, ByVal vintY As Integer)
        mintFixX = vintX
        mintFixY = vintY
    End Sub

    Friend Sub ClearFix()
        mintFixX = 0
        mintFixY = 0
    End Sub

    Friend Function CurEquals(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        Return mintCurX = vintX And mintCurY = vintY
    End Function

    ''' <summary>
    ''' The word shown in the pane of the current direction, 0 if none.
    ''' </summary>
    Friend Function DispTextOfCurDirec() As Integer
        Dim intText As Integer = mintDispText(meintCurDirec)
        If intText < 0 Then intText = 0
        Return intText
    End Function

    Friend Sub AddLight(ByVal vintX As Integer, ByVal vintY As Integer)
        mintNLight = mintNLight + 1
        If mintNLight > UBound(mintLightX) Then
            ReDim Preserve mintLightX(mintNLight + 15)
            ReDim Preserve mintLightY(mintNLight + 15)
        End If
        mintLightX(mintNLight) = vintX
        mintLightY(mintNLight) = vintY
    End Sub

    ''' <summary>
    ''' Lights the track from the cursor (already lit) to the fix point when both lie on a straight
    ''' line in one of the eight directions; otherwise only the fix point.
    ''' </summary>
    Friend Sub AddLights()
        Dim intDiffX, intDiffY, intLen, intI As Integer
        If mintFixX = 0 And mintFixY = 0 Then Exit Sub
        If CurEquals(mintFixX, mintFixY) Then Exit Sub
        intDiffX = mintFixX - mintCurX
        intDiffY = mintFixY - mintCurY
        If intDiffX <> 0 And intDiffY <> 0 And Math.Abs(intDiffX) <> Math.Abs(intDiffY) Then
            AddLight(mintFixX, mintFixY)
            Exit Sub
        End If
        intLen = Math.Max(Math.Abs(intDiffX), Math.Abs(intDiffY))
        For intI = 1 To intLen
            AddLight(mintCurX + intI * Math.Sign(intDiffX), mintCurY + intI * Math.Sign(intDiffY))
        Next intI
    End Sub

    Friend Sub AddWord(ByVal vintAbf As Integer)
        mintNWords = mintNWords + 1
        If mintNWords > UBound(mintWord) Then ReDim Preserve mintWord(mintNWords + 7)
        mintWord(mintNWords) = vintAbf
    End Sub

    ''' <summary>
    ''' Drops lights 1 to vintN; the others move up.
    ''' </summary>
    Friend Sub RemoveFirstLights(ByVal vintN As Integer)
        Dim intI As Integer
        If vintN <= 0 Then Exit Sub
        If vintN > mintNLight Then vintN = mintNLight
        For intI = vintN + 1 To mintNLight
            mintLightX(intI - vintN) = mintLightX(intI)
            mintLightY(intI - vintN) = mintLightY(intI)
        Next intI
        mintNLight = mintNLight - vintN
    End Sub

End Class
