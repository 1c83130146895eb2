''' <summary>
''' One word of a crossword or word-search puzzle: its text, where it lies in the grid (mintPosX/Y
''' with the step mintDx/Dy, 1-based; 0, 0 = not placed) and, for the word search, the track the
''' user marked for it (mintCPosX/Y; 0, 0 = not found yet).
''' </summary>
Friend Class clsCrossAbf

    ''' <summary>
    ''' Direction of a word. A word written backwards (mblnRev) keeps its direction and steps the
    ''' other way.
    ''' </summary>
    Friend Enum menuDirec
        Right = 0
        Down = 1
        RightDown = 2
        RightUp = 3
    End Enum

    Friend mintVocID As Integer
    ' Index of the entry in gAbfs
    Friend mintIAbf As Integer
    Friend mstrText As String = ""
    Friend mstrTextR As String = ""
    Friend mstrStyle As String = ""
    Friend mstrStyleR As String = ""
    Friend mintLen As Integer
    Friend mstrQuestion As String = ""
    Friend mstrTransQMx As String = ""
    ' All cells of the word hold a character
    Friend mblnWritten As Boolean
    Friend mintPosX As Integer
    Friend mintPosY As Integer
    ' Step from one letter to the next (already turned round for a word written backwards)
    Friend mintDx As Integer
    Friend mintDy As Integer
    Friend meintDirec As menuDirec
    Friend mblnRev As Boolean
    ' Track marked in the word search
    Friend mintCPosX As Integer
    Friend mintCPosY As Integer
    Friend mintCDx As Integer
    Friend mintCDy As Integer
    Friend mintCLen As Integer
    ' Letters or words revealed
    Friend mintMis As Integer

    Friend Sub Clear()
        mintVocID = 0
        mintIAbf = 0
        mstrText = ""
        mstrTextR = ""
        mstrStyle = ""
        mstrStyleR = ""
        mintLen = 0
        mstrQuestion = ""
        mstrTransQMx = ""
        mblnWritten = False
        mintPosX = 0
        mintPosY = 0
        mintDx = 0
        mintDy = 0
        meintDirec = menuDirec.Right
        mblnRev = False
        mintCPosX = 0
        mintCPosY = 0
        mintCDx = 0
        mintCDy = 0
        mintCLen = 0
        mintMis = 0
    End Sub

    ''' <summary>
    ''' Step of a direction in grid coordinates (y grows downwards).
    ''' </summary>
    Friend Shared Sub StepOfDirec(ByVal veintDirec As menuDirec, ByVal vblnRev As Boolean, ByRef rintDx As Integer, ByRef rintDy As Integer)
        Select Case veintDirec
            Case menuDirec.Right : rintDx = 1 : rintDy = 0
            Case menuDirec.Down : rintDx = 0 : rintDy = 1
            Case menuDirec.RightDown : rintDx = 1 : rintDy = 1
            Case menuDirec.RightUp : rintDx = 1 : rintDy = -1
        End Select
        If vblnRev Then
            rintDx = -rintDx
            rintDy = -rintDy
        End If
    End Sub

    Friend Sub GetFirstPos(ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = mintPosX
        rintY = mintPosY
    End Sub

    Friend Sub GetLastPos(ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = mintPosX + (mintLen - 1) * mintDx
        rintY = mintPosY + (mintLen - 1) * mintDy
    End Sub

    Friend Sub GetNextPos(ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = rintX + mintDx
        rintY = rintY + mintDy
    End Sub

    ''' <summary>
    ''' The speaker of a crossword word sits in the cell before its first letter.
    ''' </summary>
    Friend Sub GetSpeakerPos(ByRef rintX As Integer, ByRef rintY As Integer)
        If mintPosX = 0 And mintPosY = 0 Then
            rintX = 0
            rintY = 0
        Else
            rintX = mintPosX - mintDx
            rintY = mintPosY - mintDy
        End If
    End Sub

    Friend Sub GetFirstCPos(ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = mintCPosX
        rintY = mintCPosY
    End Sub

    Friend Sub GetLastCPos(ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = mintCPosX + (mintCLen - 1) * mintCDx
        rintY = mintCPosY + (mintCLen - 1) * mintCDy
    End Sub

    Friend Sub SetCPos(ByVal vintX As Integer, ByVal vintY As Integer, ByVal vintDx As Integer, ByVal vintDy As Integer, ByVal vintLen As Integer)
        mintCPosX = vintX
        mintCPosY = vintY
        mintCDx = vintDx
        mintCDy = vintDy
        mintCLen = vintLen
    End Sub

    ''' <summary>
    ''' True when the track covers exactly the cells of the word, marked from either end.
    ''' </summary>
    Friend Function PosEquals(ByVal vintX As Integer, ByVal vintY As Integer, ByVal vintDx As Integer, ByVal vintDy As Integer, ByVal vintLen As Integer) As Boolean
        Dim intLastX, intLastY As Integer
        If vintLen <> mintLen Then Return False
        GetLastPos(intLastX, intLastY)
        If vintX = mintPosX And vintY = mintPosY And vintDx = mintDx And vintDy = mintDy Then Return True
        Return vintX = intLastX And vintY = intLastY And vintDx = -mintDx And vintDy = -mintDy
    End Function

    Friend Function IsFirstPos(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        Return mintLen > 0 And vintX = mintPosX And vintY = mintPosY
    End Function

    Friend Function IsLastPos(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        Dim intLastX, intLastY As Integer
        GetLastPos(intLastX, intLastY)
        Return mintLen > 0 And vintX = intLastX And vintY = intLastY
    End Function

    ''' <summary>
    ''' Crossword: every cell of the word holds its solution. Word search: the marked track reads
    ''' the word (from either end), wherever it lies.
    ''' </summary>
    Friend Function WordIsCorrect(ByVal vField As clsCrossField, ByVal veintTT As genuTT) As Boolean
        Dim intI, intX, intY As Integer
        Dim strTrack As String = ""
        Dim strWord As String = ""

        If veintTT = genuTT.Search Then
            If mintCPosX = 0 And mintCPosY = 0 Then Return False
            If mintCLen <> mintLen Then Return False
            intX = mintCPosX
            intY = mintCPosY
            For intI = 1 To mintCLen
                strTrack = strTrack & vField(intX, intY)
                intX = intX + mintCDx
                intY = intY + mintCDy
            Next intI
            ' The word as it stands in the grid
            intX = mintPosX
            intY = mintPosY
            For intI = 1 To mintLen
                strWord = strWord & vField(intX, intY)
                GetNextPos(intX, intY)
            Next intI
            Return strTrack = strWord Or StrReverse(strTrack) = strWord
        End If

        If mintPosX = 0 And mintPosY = 0 Then Return False
        intX = mintPosX
        intY = mintPosY
        For intI = 1 To mintLen
            If vField.FieldText(intX, intY) <> vField(intX, intY) Then Return False
            GetNextPos(intX, intY)
        Next intI
        Return True
    End Function

End Class
