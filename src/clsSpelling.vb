''' <summary>
''' Checks an answer against the solution of its fill-in: gives the percentage of right
''' characters and marks the wrong ones in the fill-in's mstrSpChMark ("x" per wrong character).
''' </summary>
Friend Class clsSpelling

    ''' <summary>
    ''' The percentage (0..100) of the best matching solution of vFillIn for the answer vstrText
    ''' (voc format); -1 for an empty answer. The other right answers of the fill-in and, for a
    ''' translation, each of its "; " parts count as solutions too.
    ''' </summary>
    Friend Function Check(ByVal vstrText As String, ByVal vFillIns As clsFillIns, ByVal vFillIn As clsFillIn, ByVal vstrLang As String, _
                          ByVal vshoMainCS As Integer, ByVal vStys As clsSty, ByVal vOptionsOpt As clsOptionsOpt) As Single
        If vFillIn Is Nothing Then Return -1
        Dim strInput As String = clsRTF.PlainText(vstrText)
        If strInput.Trim() = "" Then
            vFillIn.mstrSpChMark = ""
            Return -1
        End If

        Dim lstSolutions As New List(Of String)
        AddSolution(lstSolutions, clsRTF.PlainText(vFillIn.mstrSolve))
        For Each strPart As String In clsRTF.PlainText(vFillIn.mstrSolve).Split(New String() {"; "}, StringSplitOptions.RemoveEmptyEntries)
            AddSolution(lstSolutions, strPart)
        Next
        For Each strAlt As String In If(vFillIn.mstrAlternatives, "").Split(ControlChars.NullChar)
            AddSolution(lstSolutions, clsRTF.PlainText(strAlt))
        Next
        If lstSolutions.Count = 0 Then lstSolutions.Add("")

        Dim sngBest As Single = -1
        Dim strBestMark As String = ""
        For Each strSolution As String In lstSolutions
            Dim strMark As String = ""
            Dim sngPerc As Single = Compare(strInput, strSolution, strMark)
            If sngPerc > sngBest Then
                sngBest = sngPerc
                strBestMark = strMark
            End If
        Next
        vFillIn.mstrSpChMark = strBestMark
        Return sngBest
    End Function

    Private Shared Sub AddSolution(ByVal vlst As List(Of String), ByVal vstrSolution As String)
        vstrSolution = vstrSolution.Trim()
        If vstrSolution <> "" AndAlso Not vlst.Contains(vstrSolution) Then vlst.Add(vstrSolution)
    End Sub

    ''' <summary>
    ''' Compares the answer (blanks around it are ignored) with one solution by edit distance. The
    ''' marks hold one character per answer character: " " right, "x" wrong or standing where a
    ''' character is missing.
    ''' </summary>
    Friend Shared Function Compare(ByVal vstrInput As String, ByVal vstrSolution As String, ByRef rstrMark As String) As Single
        Dim intLead As Integer = vstrInput.Length - vstrInput.TrimStart().Length
        Dim a As String = vstrInput.Trim()
        Dim b As String = vstrSolution
        Dim n As Integer = a.Length, m As Integer = b.Length
        Dim d(n, m) As Integer
        For i As Integer = 0 To n : d(i, 0) = i : Next
        For j As Integer = 0 To m : d(0, j) = j : Next
        For i As Integer = 1 To n
            For j As Integer = 1 To m
                Dim intCost As Integer = If(a.Chars(i - 1) = b.Chars(j - 1), 0, 1)
                d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + intCost)
            Next
        Next

        ' Walks the cheapest path back and marks the answer characters.
        Dim chrMark(n - 1) As Char
        For i As Integer = 0 To n - 1 : chrMark(i) = " "c : Next
        Dim ii As Integer = n, jj As Integer = m
        Do While ii > 0 Or jj > 0
            If ii > 0 AndAlso jj > 0 AndAlso d(ii, jj) = d(ii - 1, jj - 1) + If(a.Chars(ii - 1) = b.Chars(jj - 1), 0, 1) Then
                If a.Chars(ii - 1) <> b.Chars(jj - 1) Then chrMark(ii - 1) = "x"c
                ii -= 1 : jj -= 1
            ElseIf ii > 0 AndAlso d(ii, jj) = d(ii - 1, jj) + 1 Then
                chrMark(ii - 1) = "x"c
                ii -= 1
            Else
                ' A character of the solution is missing: the answer character after the gap
                ' (or the last one) is marked.
                If n > 0 Then chrMark(Math.Min(ii, n - 1)) = "x"c
                jj -= 1
            End If
        Loop

        Dim strTrail As String = New String(" "c, vstrInput.Length - intLead - n)
        rstrMark = New String(" "c, intLead) & New String(chrMark) & strTrail
        Dim intMax As Integer = Math.Max(n, m)
        If intMax = 0 Then Return 100
        Return CSng(100.0 * (intMax - d(n, m)) / intMax)
    End Function

End Class
