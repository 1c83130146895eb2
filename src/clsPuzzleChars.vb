''' <summary>
''' The characters a crossword or word-search cell may hold: letters, digits and the space.
''' </summary>
Friend Class clsPuzzleChars

    ''' <summary>
    ''' True when vchrChar may be written into a cell of style vintSty.
    ''' </summary>
    Friend Function AllowChar(ByVal vStys As clsSty, ByVal vchrChar As Char, ByVal vintSty As Integer) As Boolean
        Return Char.IsLetterOrDigit(vchrChar) Or vchrChar = " "c
    End Function

    ''' <summary>
    ''' Drops from a puzzle answer every character no cell may hold, with its style character, so
    ''' that text and style stay aligned; vbNullChar (the separator of gap texts) is kept.
    ''' Example: "l'eau, f." gives "leau f".
    ''' </summary>
    Friend Sub TreatString(ByVal vStys As clsSty, ByRef rstrText As String, ByRef rstrStyle As String)
        Dim intI As Integer
        Dim sbText As New Text.StringBuilder
        Dim sbStyle As New Text.StringBuilder
        If rstrText Is Nothing Then rstrText = ""
        If rstrStyle Is Nothing Then rstrStyle = ""
        For intI = 0 To rstrText.Length - 1
            Dim chrI As Char = rstrText.Chars(intI)
            If chrI = vbNullChar OrElse AllowChar(vStys, chrI, 0) Then
                sbText.Append(chrI)
                If intI < rstrStyle.Length Then sbStyle.Append(rstrStyle.Chars(intI))
            End If
        Next intI
        rstrText = sbText.ToString()
        rstrStyle = sbStyle.ToString()
    End Sub

End Class
