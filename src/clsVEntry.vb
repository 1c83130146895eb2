''' <summary>
''' One side (language) of a vocabulary entry of gVF.mdtabVoc, split into its lines.
''' </summary>
''' <remarks>
''' The stored entry text (column gVF.mstrCOL_STR_ENT(lang)), shared by every class of the view
''' engine:
'''
'''   [ent]                          the entry; text before it is ignored
'''    [wrd] ... [/wrd]              block of word lines (first)
'''    [phr] ... [/phr]              block of sentence (phrase) lines
'''     [lin]...[/lin]               a line; [lin.f] form, [lin.c] comment, [lin.g] general comment
'''   [/ent]
'''
''' Inside a line:
'''   [sep]x[/sep]     at the start: the separator shown before the line (", ", "; ", ...);
'''                    [par] inside it starts a new paragraph. A line without one starts a new
'''                    paragraph as well.
'''   [sty S]          the text that follows is in the style whose shortcut is S; a line starts in
'''                    the main style of its language (gVF.PreStyOfLang). There is no closing tag.
'''   [gap]x[/gap]     a gap whose solution is x (the opening tag may carry more, "[gap ...]").
'''   [srt]x[/srt]     a part that only serves sorting (dropped by clsVP.menuSortStyle.Delete).
'''   [add]...[/add]   the additions of the line: elements gstrSfAdd(t) x gstrSfAddE(t) for each
'''                    genuAT t; an element may start with its own [sep]...[/sep].
'''   [med]...[/med]   the media of the line: elements gstrSfMed(i) x gstrSfMedE(i) with i the
'''                    genuMT index; x is a file name or, for phonetics, the IPA text.
'''   [H61] [H63]      a literal "[" and "]".
''' Line breaks and the indentation between the tags are layout of the stored text only.
'''
''' Matrices: a vocabulary matrix holds one character per word line of type Normal or Form
''' (comment lines take the character of the next counted line), a sentence matrix one per
''' sentence line. "0" hides the line; "2" and "4" show its gaps solved; any other character shows
''' the line with its gaps. A missing character counts as "1" for words and "0" for sentences.
''' </remarks>
Friend Class clsVEntry

    Friend mintLang As Integer
    Friend mVLin() As clsVLin          ' 0-based: word lines first, then sentence lines
    Friend mintNVLin As Integer
    Friend mintNWrd As Integer         ' number of word lines (the first ones of mVLin)
    Friend mblnBlankLines As Boolean   ' an empty word line is kept at the end of the word block
    Friend mVF As clsVF
    Friend mstrHapiInitSum As String
    Private mstrInfoMx As String = ""  ' one character per line: "1" its info is shown

    ' The entry is always read whole (lines, additions, media, gaps); the four flags of the callers
    ' change nothing. vshoDispInfo sets which infos start shown (see InitialInfoMx).
    Friend Sub New(ByVal vintLang As Integer, ByVal vstrText As String, ByVal vblnAdds As Boolean, ByVal vblnMeds As Boolean, _
                   ByVal vblnGaps As Boolean, ByVal vblnInfo As Boolean, ByVal vVF As clsVF, ByVal vshoDispInfo As Integer, _
                   ByVal vblnBlankLines As Boolean, ByVal vstrHapiInitSum As String)
        mintLang = vintLang
        mVF = vVF
        mblnBlankLines = vblnBlankLines
        mstrHapiInitSum = vstrHapiInitSum
        ReDim mVLin(-1)
        Parse(If(vstrText, ""))
        If mblnBlankLines Then
            ' The blank line lets the editor add a word line at the end of the block.
            InsertVLin(mintNWrd, False)
        End If
        mstrInfoMx = InitialInfoMx(vshoDispInfo)
    End Sub

    ''' <summary>The text of an entry with one empty word line in the given prefix style.</summary>
    Friend Shared Function EmptyEntryText(ByVal vstrPreSty As String) As String
        Return vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]" & vstrPreSty & "[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
    End Function

    Private Sub Parse(ByVal vstrText As String)
        Dim intPos As Integer = InStr(vstrText, "[ent]")
        Dim strBody As String
        If intPos > 0 Then
            strBody = Mid(vstrText, intPos + Len("[ent]"))
            Dim intEnd As Integer = InStr(strBody, "[/ent]")
            If intEnd > 0 Then strBody = Left(strBody, intEnd - 1)
        ElseIf InStr(vstrText, "[lin") > 0 Then
            strBody = vstrText
        Else
            ' Plain text without entry tags is one word line.
            If vstrText.Trim() <> "" Then AddParsedLin(vstrText, clsVLin.menuType.Normal, False)
            Exit Sub
        End If

        Dim blnPhr As Boolean = False
        intPos = 1
        Do
            Dim intTag As Integer = InStr(intPos, strBody, "[")
            If intTag = 0 Then Exit Do
            Dim intTagEnd As Integer = InStr(intTag, strBody, "]")
            If intTagEnd = 0 Then Exit Do
            Dim strTag As String = Mid(strBody, intTag, intTagEnd - intTag + 1)
            Select Case strTag
                Case "[wrd]", "[/phr]"
                    blnPhr = False
                    intPos = intTagEnd + 1
                Case "[phr]"
                    blnPhr = True
                    intPos = intTagEnd + 1
                Case Else
                    If strTag.StartsWith("[lin") Then
                        Dim intClose As Integer = InStr(intTagEnd + 1, strBody, "[/lin]")
                        If intClose = 0 Then intClose = Len(strBody) + 1
                        AddParsedLin(Mid(strBody, intTagEnd + 1, intClose - intTagEnd - 1), clsVLin.TypeOfTag(strTag), blnPhr)
                        intPos = intClose + Len("[/lin]")
                    Else
                        intPos = intTagEnd + 1
                    End If
            End Select
        Loop While intPos <= Len(strBody)
    End Sub

    Private Sub AddParsedLin(ByVal vstrContent As String, ByVal veintType As clsVLin.menuType, ByVal vblnPhr As Boolean)
        Dim objLin As New clsVLin(Me, veintType, vblnPhr)
        objLin.FromVocFormat(vstrContent)
        If vblnPhr Then
            InsertLinAt(mintNVLin, objLin)
        Else
            mintNWrd += 1
            InsertLinAt(mintNWrd - 1, objLin)
        End If
    End Sub

    Private Sub InsertLinAt(ByVal vintIndex As Integer, ByVal vLin As clsVLin)
        ReDim Preserve mVLin(mintNVLin)
        For i As Integer = mintNVLin To vintIndex + 1 Step -1
            mVLin(i) = mVLin(i - 1)
        Next
        mVLin(vintIndex) = vLin
        mintNVLin += 1
        If mstrInfoMx <> "" And vintIndex <= Len(mstrInfoMx) Then mstrInfoMx = Left(mstrInfoMx, vintIndex) & "1" & Mid(mstrInfoMx, vintIndex + 1)
        RefreshLinNum()
    End Sub

    ''' <summary>Inserts an empty line at vintIndex; it joins the block of the line it displaces.</summary>
    Friend Function InsertVLin(ByVal vintIndex As Integer, ByVal vblnPhr As Boolean) As clsVLin
        Dim objLin As New clsVLin(Me, clsVLin.menuType.Normal, vblnPhr)
        Dim blnFirstOfBlock As Boolean
        If Not vblnPhr Then
            vintIndex = Math.Min(Math.Max(vintIndex, 0), mintNWrd)
            blnFirstOfBlock = vintIndex = 0
            mintNWrd += 1
        Else
            vintIndex = Math.Min(Math.Max(vintIndex, mintNWrd), mintNVLin)
            blnFirstOfBlock = vintIndex = mintNWrd
        End If
        If Not blnFirstOfBlock Then objLin.mstrSep = ", "
        If mVF IsNot Nothing Then objLin.mstrText = mVF.PreStyOfLang(mintLang, True)
        InsertLinAt(vintIndex, objLin)
        Return objLin
    End Function

    ''' <summary>Removes the line at vintIndex.</summary>
    Friend Sub RemoveVLin(ByVal vintIndex As Integer)
        If vintIndex < 0 Or vintIndex >= mintNVLin Then Exit Sub
        If vintIndex < mintNWrd Then mintNWrd -= 1
        For i As Integer = vintIndex To mintNVLin - 2
            mVLin(i) = mVLin(i + 1)
        Next
        mintNVLin -= 1
        ReDim Preserve mVLin(mintNVLin - 1)
        If vintIndex < Len(mstrInfoMx) Then mstrInfoMx = Left(mstrInfoMx, vintIndex) & Mid(mstrInfoMx, vintIndex + 2)
        RefreshLinNum()
    End Sub

    ''' <summary>Renumbers the lines after a change of the list.</summary>
    Friend Sub RefreshLinNum()
        For i As Integer = 0 To mintNVLin - 1
            mVLin(i).mintIndexInEntry = i
            mVLin(i).mblnIsPhr = i >= mintNWrd
        Next
    End Sub

    ''' <summary>
    ''' The entry in its stored form. Lines without any text are left out; with vblnAutoComma a
    ''' line after the first of its block that has no separator gets ", ".
    ''' </summary>
    Friend Function ToStringVT3(ByVal vblnAutoComma As Boolean) As String
        Dim sb As New System.Text.StringBuilder
        sb.Append(vbCrLf & "[ent]")
        For intBlock As Integer = 0 To 1
            Dim intFrom As Integer = If(intBlock = 0, 0, mintNWrd)
            Dim intTo As Integer = If(intBlock = 0, mintNWrd, mintNVLin) - 1
            Dim sbBlock As New System.Text.StringBuilder
            For i As Integer = intFrom To intTo
                If mVLin(i).IsEmpty Then Continue For
                If vblnAutoComma And sbBlock.Length > 0 And mVLin(i).mstrSep = "" Then mVLin(i).mstrSep = ", "
                sbBlock.Append(vbCrLf & "  " & mVLin(i).ToStringVT3())
            Next
            ' An entry keeps its word block even when it is empty.
            If sbBlock.Length > 0 Or intBlock = 0 Then
                Dim strTag As String = If(intBlock = 0, "wrd", "phr")
                If sbBlock.Length = 0 Then sbBlock.Append(vbCrLf & "  [lin][/lin]")
                sb.Append(vbCrLf & " [" & strTag & "]" & sbBlock.ToString() & vbCrLf & " [/" & strTag & "]")
            End If
        Next
        sb.Append(vbCrLf & "[/ent]")
        Return sb.ToString()
    End Function

    Friend Function FirstVLin() As clsVLin
        Return If(mintNVLin > 0, mVLin(0), Nothing)
    End Function

    Friend Function LastVLin() As clsVLin
        Return If(mintNVLin > 0, mVLin(mintNVLin - 1), Nothing)
    End Function

    Friend Function FirstVLinOfWrd() As clsVLin
        Return If(mintNWrd > 0, mVLin(0), Nothing)
    End Function

    ''' <summary>The last word line if it is empty (the blank line of the editor), else Nothing.</summary>
    Friend Function LastEmptyVLinOfWrd() As clsVLin
        If mintNWrd > 0 AndAlso mVLin(mintNWrd - 1).IsEmpty Then Return mVLin(mintNWrd - 1)
        Return Nothing
    End Function

    Friend Function FirstVLinOfPhr() As clsVLin
        Return If(mintNVLin > mintNWrd, mVLin(mintNWrd), Nothing)
    End Function

    Friend Function LastVLinOfPhr() As clsVLin
        Return If(mintNVLin > mintNWrd, mVLin(mintNVLin - 1), Nothing)
    End Function

    Friend Function LinIsPhr(ByVal vintLin As Integer) As Boolean
        Return vintLin >= mintNWrd And vintLin < mintNVLin
    End Function

    ''' <summary>The line that holds the gap of a fill-in, or Nothing.</summary>
    Friend Function VLinOfFillIn(ByVal vFillIn As clsFillIn) As clsVLin
        If vFillIn Is Nothing Then Return Nothing
        Dim intLin As Integer = vFillIn.mintIVLinIndexPlus1 - 1
        If intLin < 0 Or intLin >= mintNVLin Then Return Nothing
        Return mVLin(intLin)
    End Function

    ''' <summary>The media of the line that a signature names.</summary>
    Friend Function VMedsOfSignature(ByVal vSignature As clsVMedsSignature) As clsVMeds
        If vSignature Is Nothing OrElse vSignature.IsEmpty Then Return Nothing
        If vSignature.mintIVLin < 0 Or vSignature.mintIVLin >= mintNVLin Then Return Nothing
        Return mVLin(vSignature.mintIVLin).mVMeds
    End Function

    ''' <summary>
    ''' Character k of the matrices for line vintLin, following the rules at the top of the file.
    ''' </summary>
    Friend Function MxCharOfLin(ByVal vintLin As Integer, ByVal vstrVocMx As String, ByVal vstrSentMx As String) As String
        Dim intFrom As Integer = If(LinIsPhr(vintLin), mintNWrd, 0)
        Dim strMx As String = If(LinIsPhr(vintLin), vstrSentMx, vstrVocMx)
        Dim intCount As Integer = 0
        For i As Integer = intFrom To vintLin - 1
            If mVLin(i).IsCounted Then intCount += 1
        Next
        ' intCount is the number of counted lines before; this line takes the next character.
        Dim strChar As String = Mid(If(strMx, ""), intCount + 1, 1)
        If strChar = "" Then strChar = If(LinIsPhr(vintLin), "0", "1")
        Return strChar
    End Function

    ''' <summary>
    ''' One character per line: "1" where the line is shown under the two matrices, else "0".
    ''' It marks the lines that make up a translation.
    ''' </summary>
    Friend Function TransMatrix(ByVal vstrVocMx As String, ByVal vstrSentMx As String) As String
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To mintNVLin - 1
            sb.Append(If(MxCharOfLin(i, vstrVocMx, vstrSentMx) = "0", "0", "1"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>One character per line: "1" where the info additions of the line are shown.</summary>
    Friend Property InfoMx() As String
        Get
            Return mstrInfoMx
        End Get
        Set(ByVal value As String)
            mstrInfoMx = Left(If(value, "") & New String("0"c, mintNVLin), mintNVLin)
        End Set
    End Property

    Private Function InitialInfoMx(ByVal vshoDispInfo As Integer) As String
        ' -1 and 3 show every info, 0 none, 1 those of word lines, 2 those of the first line.
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To mintNVLin - 1
            Select Case vshoDispInfo
                Case 0 : sb.Append("0")
                Case 1 : sb.Append(If(i < mintNWrd, "1", "0"))
                Case 2 : sb.Append(If(i = 0, "1", "0"))
                Case Else : sb.Append("1")
            End Select
        Next
        Return sb.ToString()
    End Function

    Friend Function InfoShown(ByVal vintLin As Integer) As Boolean
        Return Mid(mstrInfoMx, vintLin + 1, 1) <> "0"
    End Function

    ''' <summary>
    ''' Shows the next hidden info: of the word lines, or with vblnInfo2 of the sentence lines up
    ''' to vintShowTillSent.
    ''' </summary>
    Friend Sub DisplayInfo(ByVal vblnInfo2 As Boolean, ByVal vintShowTillSent As Integer)
        Dim intFrom As Integer = If(vblnInfo2, mintNWrd, 0)
        Dim intTo As Integer = If(vblnInfo2, Math.Min(mintNVLin, mintNWrd + Math.Max(vintShowTillSent, 0)), mintNWrd) - 1
        For i As Integer = intFrom To intTo
            If Not InfoShown(i) AndAlso mVLin(i).mVAdds.mType(clsVAdds.menuType.Inf).mintNElem > 0 Then
                Mid(mstrInfoMx, i + 1, 1) = "1"
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the automatic additions of a file (for example those that a puzzle uses) to each line.
    ''' </summary>
    Friend Sub AddAutoText(ByVal vAutoText As clsAutoText, ByVal veintType As clsAutoText.menuAutoType, ByVal vStys As clsSty, _
                           ByVal vblnReplace As Boolean, ByVal vobjHapi As Object, ByVal veintLang As clsHAPI.menuLang)
        If vAutoText Is Nothing Then Exit Sub
        For i As Integer = 0 To mintNVLin - 1
            Dim strAuto As String = vAutoText.TextOfLine(mVLin(i).mstrText, veintType, vStys)
            If strAuto <> "" Then
                Dim objType As clsVAddType = mVLin(i).mVAdds.mType(clsVAdds.menuType.Puz)
                If vblnReplace Then objType.Clear()
                objType.AddElem(strAuto, "")
            End If
        Next
    End Sub

End Class
