Class clsZGapGuessing
    Friend Enum menuCertainty
        Low = 0
        Medium = 1
        High = 2
    End Enum
End Class
Class clsZGapGuessingKey
    '   <word1> <word2> ...  <word_n>       n words


    '   User input to <word_k> as:
    Friend mstrWord() As String
    '       <strKey> = strWord1_____ ...
    '           mstrWord(0)     = strWord1
    '           mstrWord(n-1)   = strWord_n
    Friend mintNWord As Integer = 0
    '           mintNWord = n
    'Results:
    ' Unchanged for CreateNewResults()
    ' Important: ResetBestResult() before AnalyzeLine()

    '   Best sentence for mstrWord(k):
    Friend mintBestSentWord() As Integer
    '       strBestSent = strSentInColl(mintBestSent(k))
    '           mintBestSentWord(k) = index into strSentInColl
    '   Score for this best sentence for mstrWord(k):
    Friend msngBestResult() As Single
    '       msngBestResult(k) = -1 .. 2


    Friend Sub New(strIKey As String)

        '**************************************************
        '*                                                *
        '*  Create Key                                    *
        '*  > strIKey in form <s_1 ... s_n>               *
        '*  Creation:        13.10.2004                   *
        '*  Last modified:   13.10.2004                   *
        '*                                                *
        '**************************************************

        Dim i As Integer
        ' Parse "strIKey" (maximum ... re-interpret)

        Dim blnInWord As Boolean = False
        Dim intWordStart As Integer
        Dim strWord As String

        ' The loop runs one step past the last character so that a word ending the key is still
        ' closed.
        For i = 0 To strIKey.Length
            ' Parse "strIKey" (maximum ... re-interpret)
            Dim blnNewLetter As Boolean
            If i = strIKey.Length Then
                blnNewLetter = False
            Else
                Select Case strIKey(i)
                    ' Parentheses count as word characters, so "(a)b" stays one word.
                    Case "("c, ")"c
                        blnNewLetter = True
                    Case Else
                        blnNewLetter = Char.IsLetterOrDigit(strIKey(i))
                End Select
            End If

            ' Any other character, and the step past the end, ends an open word. Runs of
            ' separators add no empty words.
            If Not blnNewLetter Then
                ' This is no "new letter"
                If blnInWord Then
                    ' and we have an open "word" -> close it
                    strWord = Mid(strIKey, intWordStart, i + 1 - intWordStart)
                    ' The array grows by one per word. If the key has no word at all, mstrWord
                    ' stays Nothing and the result arrays are empty.
                    ReDim Preserve mstrWord(mintNWord)
                    mstrWord(mintNWord) = strWord
                    mintNWord += 1
                End If
                blnInWord = False
            Else
                If blnInWord Then
                    ' Continuing open word
                Else
                    ' A new word begins:
                    blnInWord = True
                    ' Start is stored 1-based for Mid. For "ab cd", "cd" starts at index 3, stored
                    ' as 4, and closes at i = 5: Mid(key, 4, 2) = "cd".
                    intWordStart = i + 1
                End If
            End If
        Next i

        '   User results

        ' Best sentence for mstrWord(k):
        ReDim mintBestSentWord(mintNWord - 1)

        ' Score for this best sentence for mstrWord(k):
        ReDim msngBestResult(mintNWord - 1)

    End Sub

    Friend Sub ResetBestResult()

        '**************************************************
        '*                                                *
        '*  Reset Best Result (score)                     *
        '*  Creation:        13.10.2004                   *
        '*  Last modified:   13.10.2004                   *
        '*                                                *
        '**************************************************

        ' Previous score invalid

        Dim i As Integer

        For i = 0 To mintNWord - 1
            ' Below any real score (-1 .. 2), so the first score compared for each word replaces
            ' this value.
            msngBestResult(i) = Single.MinValue
        Next i

    End Sub

    Friend ReadOnly Property AverageResult() As Double
        Get

            '**************************************************
            '*                                                *
            '*  Determine Average Result (over all           *
            '*  words)                                        *
            '*  Creation:        13.10.2004                   *
            '*  Last modified:   13.10.2004                   *
            '*                                                *
            '**************************************************

            Dim i As Integer, dblSum As Double

            For i = 0 To mintNWord - 1
                dblSum += msngBestResult(i)
            Next i

            ' With no words this is 0 / 0 and returns NaN. Words not yet scored after
            ' ResetBestResult pull the average down to about Single.MinValue. Scores 2, 1, -1
            ' average to 0.67.
            Return dblSum / mintNWord

        End Get
    End Property

End Class
Class clsZGapGuessingLine
    '   Forward direction (X indicates the actual sentence):
    '       (X) (X+1) (X+2)
    '           |
    '           | In other direction: (X-2) (X-1) (X)
    Friend mstrSent(2) As String
    ''' <summary>
    ''' Holds the scores for mstrSent, slot for slot (0 .. 2).
    ''' </summary>
    Friend msngScore(2) As Single
End Class
Class clsZGapGuessingStats
    Friend mintSentCount As Integer
    Friend mintFoundCount As Integer
    Friend mintFoundCountSpellCheck As Integer
End Class
