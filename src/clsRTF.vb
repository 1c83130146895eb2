''' <summary>
''' Converts between a RichTextBox and the voc format of a text (see clsVEntry): each style is
''' shown in its font and in a colour of its own, so that the colour of a character tells its
''' style back (StyOfCol). Gap and sort marks are shown as mark characters in a meta colour.
''' </summary>
Friend Class clsRTF

    ''' <summary>Marks that a character of the control is not text but a gap or sort mark.</summary>
    Friend Enum menuMeta
        None = 0
        Gap = 1
        Sort = 2
    End Enum

    Friend Const mchrGAP_BEGIN As Char = ChrW(&H2039)   ' ‹
    Friend Const mchrGAP_END As Char = ChrW(&H203A)     ' ›
    Friend Const mchrSORT_BEGIN As Char = ChrW(&HAB)    ' «
    Friend Const mchrSORT_END As Char = ChrW(&HBB)      ' »

    Private Const mintCOL_STEP As Integer = 12
    Private Const mintMETA_STEP As Integer = 60
    Private Const msngSCALE_STEP As Single = 1.12F

    ''' <summary>The text in voc format.</summary>
    Friend mstrText As String = ""
    ''' <summary>After FromControl: one character per control character, NullChar for text.</summary>
    Friend mstrMeta As String = ""

    '---------------------------------------------------------------------------------------------
    ' Styles and colours
    '---------------------------------------------------------------------------------------------

    ''' <summary>The colour that shows style vintSty (with a meta mark).</summary>
    Friend Shared Function ColOfSty(ByVal vintSty As Integer, Optional ByVal veintMeta As menuMeta = menuMeta.None) As Color
        vintSty = Math.Min(Math.Max(vintSty, 0), 255)
        Return Color.FromArgb(255, CInt(veintMeta) * mintMETA_STEP, (vintSty \ 16) * mintCOL_STEP, (vintSty Mod 16) * mintCOL_STEP)
    End Function

    ''' <summary>The style that a colour shows, or -1 for a colour of no style.</summary>
    Friend Shared Function StyOfCol(ByVal vColor As Color) As Integer
        If vColor.IsEmpty Then Return -1
        If vColor.R Mod mintMETA_STEP <> 0 Or vColor.G Mod mintCOL_STEP <> 0 Or vColor.B Mod mintCOL_STEP <> 0 Then Return -1
        If vColor.G \ mintCOL_STEP > 15 Or vColor.B \ mintCOL_STEP > 15 Then Return -1
        Return (vColor.G \ mintCOL_STEP) * 16 + vColor.B \ mintCOL_STEP
    End Function

    ''' <summary>The font size of a style at a scale step (see clsVP.Layout) and size factor.</summary>
    Friend Shared Function SizeOfSty(ByVal vStys As clsSty, ByVal vintSty As Integer, ByVal vsngFac As Single, ByVal vintScaleAdd As Integer) As Single
        Dim sngSize As Single = 10
        If vStys IsNot Nothing Then
            Try
                sngSize = vStys.mSty(vStys.ValidStyInd(vintSty)).msngSize
            Catch exc As Exception
                sngSize = 10
            End Try
        End If
        If sngSize <= 0 Then sngSize = 10
        If vsngFac > 0 Then sngSize *= vsngFac
        Return CSng(Math.Max(sngSize * Math.Pow(msngSCALE_STEP, vintScaleAdd), 4))
    End Function

    ''' <summary>The font of a style at a scale step.</summary>
    Friend Shared Function FontOfSty(ByVal vStys As clsSty, ByVal vintSty As Integer, ByVal vintCS As Integer, ByVal vsngFac As Single, _
                                     ByVal vintScaleAdd As Integer, Optional ByVal veintFontStyle As FontStyle = FontStyle.Regular) As Font
        Dim strName As String = ""
        If vStys IsNot Nothing Then
            Try
                With vStys.mSty(vStys.ValidStyInd(vintSty))
                    strName = .mstrName
                    If .mblnBold Then veintFontStyle = veintFontStyle Or FontStyle.Bold
                    If .mblnItalic Then veintFontStyle = veintFontStyle Or FontStyle.Italic
                    If .mblnUnderline Then veintFontStyle = veintFontStyle Or FontStyle.Underline
                End With
            Catch exc As Exception
                strName = ""
            End Try
        End If
        Dim sngSize As Single = SizeOfSty(vStys, vintSty, vsngFac, vintScaleAdd)
        Try
            If String.IsNullOrEmpty(strName) Then Return New Font(FontFamily.GenericSansSerif, sngSize, veintFontStyle)
            Return New Font(strName, sngSize, veintFontStyle, GraphicsUnit.Point, CByte(vintCS And 255))
        Catch exc As Exception
            Return New Font(FontFamily.GenericSansSerif, sngSize, veintFontStyle)
        End Try
    End Function

    ''' <summary>The index of the style with shortcut vstrShortcut, or -1.</summary>
    Friend Shared Function StyOfShortcut(ByVal vStys As clsSty, ByVal vstrShortcut As String) As Integer
        If vStys Is Nothing Then Return -1
        For i As Integer = 0 To vStys.mintNSty - 1
            If vStys.mSty(i).mstrShortcut = vstrShortcut Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The style index that a "[sty S]" tag names, or -1.</summary>
    Friend Shared Function StyOfTag(ByVal vStys As clsSty, ByVal vstrTag As String) As Integer
        If Not vstrTag.StartsWith("[sty ") Then Return -1
        Return StyOfShortcut(vStys, vstrTag.Substring(5, vstrTag.Length - 6))
    End Function

    Friend Shared Function TagOfSty(ByVal vStys As clsSty, ByVal vintSty As Integer) As String
        Return "[sty " & vStys.mSty(vStys.ValidStyInd(vintSty)).mstrShortcut & "]"
    End Function

    '---------------------------------------------------------------------------------------------
    ' The voc format
    '---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' The token at rintPos (1-based) of a voc-format text: a whole tag, or one character (a "["
    ''' without "]" is a character). rintPos moves past it.
    ''' </summary>
    Friend Shared Function NextToken(ByVal vstrText As String, ByRef rintPos As Integer) As String
        If rintPos > Len(vstrText) Then Return ""
        Dim strChar As String = Mid(vstrText, rintPos, 1)
        If strChar = "[" Then
            Dim intEnd As Integer = InStr(rintPos + 1, vstrText, "]")
            If intEnd > 0 Then
                Dim strTag As String = Mid(vstrText, rintPos, intEnd - rintPos + 1)
                rintPos = intEnd + 1
                Return strTag
            End If
        End If
        rintPos += 1
        Return strChar
    End Function

    ''' <summary>The character that a token stands for, "" for a tag without text.</summary>
    Friend Shared Function CharOfToken(ByVal vstrToken As String) As String
        Select Case vstrToken
            Case "[H61]" : Return "["
            Case "[H63]" : Return "]"
            Case Else
                If vstrToken.Length > 1 AndAlso vstrToken.StartsWith("[") Then Return ""
                Return vstrToken
        End Select
    End Function

    ''' <summary>A plain character in voc format.</summary>
    Friend Shared Function VocOfChar(ByVal vstrChar As String) As String
        Select Case vstrChar
            Case "[" : Return "[H61]"
            Case "]" : Return "[H63]"
            Case vbLf : Return "[par]"
            Case vbCr : Return ""
            Case Else : Return vstrChar
        End Select
    End Function

    ''' <summary>The text of a voc-format string without tags ([par] becomes a space).</summary>
    Friend Shared Function PlainText(ByVal vstrText As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim intPos As Integer = 1
        vstrText = If(vstrText, "")
        Do While intPos <= Len(vstrText)
            Dim strToken As String = NextToken(vstrText, intPos)
            If strToken = "[par]" Then sb.Append(" ") Else sb.Append(CharOfToken(strToken))
        Loop
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Drops style tags that change nothing: one followed by another, one that repeats the style
    ''' in force, and one at the end.
    ''' </summary>
    Friend Shared Function SimplifyStyles(ByVal vstrText As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim strCurSty As String = ""
        Dim strPending As String = ""
        Dim intPos As Integer = 1
        Do While intPos <= Len(vstrText)
            Dim strToken As String = NextToken(vstrText, intPos)
            If strToken.StartsWith("[sty ") AndAlso strToken.EndsWith("]") Then
                strPending = strToken
            Else
                If strPending <> "" And strPending <> strCurSty Then
                    sb.Append(strPending)
                    strCurSty = strPending
                End If
                strPending = ""
                sb.Append(strToken)
            End If
        Loop
        Return sb.ToString()
    End Function

    '---------------------------------------------------------------------------------------------
    ' Reading and writing the text
    '---------------------------------------------------------------------------------------------

    ''' <summary>Takes a text in voc format; with vblnPreSty it starts in vstrPreSty.</summary>
    Friend Sub FromVocFormat(ByVal vstrText As String, ByVal vstrPreSty As String, ByVal vblnPreSty As Boolean, _
                             ByVal vblnWithPar As Boolean, ByVal vStys As clsSty)
        vstrText = If(vstrText, "")
        If Not vblnWithPar Then vstrText = vstrText.Replace("[par]", " ")
        If vblnPreSty AndAlso Not vstrText.StartsWith("[sty ") Then vstrText = If(vstrPreSty, "") & vstrText
        mstrText = vstrText
        mstrMeta = ""
    End Sub

    ''' <summary>
    ''' The text in voc format, its style tags simplified. Without vblnWithGaps the gap and sort
    ''' tags are dropped, with vblnTrim outer blanks, without vblnWithPar paragraph marks become
    ''' blanks.
    ''' </summary>
    Friend Function ToVocFormat(ByVal vStys As clsSty, Optional ByVal vblnWithGaps As Boolean = False, _
                                Optional ByVal vblnTrim As Boolean = False, Optional ByVal vblnWithPar As Boolean = False) As String
        Dim strText As String = mstrText
        If Not vblnWithGaps Then
            strText = strText.Replace("[/gap]", "").Replace("[srt]", "").Replace("[/srt]", "")
            Dim intGap As Integer = InStr(strText, "[gap")
            Do While intGap > 0
                Dim intEnd As Integer = InStr(intGap, strText, "]")
                If intEnd = 0 Then Exit Do
                strText = Left(strText, intGap - 1) & Mid(strText, intEnd + 1)
                intGap = InStr(strText, "[gap")
            Loop
        End If
        If Not vblnWithPar Then strText = strText.Replace("[par]", " ")
        strText = SimplifyStyles(strText)
        If vblnTrim Then strText = TrimVoc(strText)
        Return strText
    End Function

    ' Removes blanks at both ends of the visible text, keeping the tags.
    Private Shared Function TrimVoc(ByVal vstrText As String) As String
        Dim strPlain As String = PlainText(vstrText)
        If strPlain.Trim() = strPlain Then Return vstrText
        Dim intLead As Integer = strPlain.Length - strPlain.TrimStart().Length
        Dim intTrail As Integer = strPlain.Length - strPlain.TrimEnd().Length
        Dim sb As New System.Text.StringBuilder
        Dim intPos As Integer = 1
        Dim intChar As Integer = 0
        Do While intPos <= Len(vstrText)
            Dim strToken As String = NextToken(vstrText, intPos)
            Dim strChar As String = If(strToken = "[par]", " ", CharOfToken(strToken))
            If strChar = "" Then
                sb.Append(strToken)
            Else
                If intChar >= intLead And intChar < strPlain.Length - intTrail Then sb.Append(strToken)
                intChar += 1
            End If
        Loop
        Return sb.ToString()
    End Function

    ''' <summary>Reads the text of the control into voc format (and the meta marks).</summary>
    Friend Sub FromControl(ByVal rtf As RichTextBox, ByVal vStys As clsSty)
        Dim sb As New System.Text.StringBuilder
        Dim sbMeta As New System.Text.StringBuilder
        Dim strText As String = rtf.Text
        Dim intSelStart As Integer = rtf.SelectionStart
        Dim intSelLength As Integer = rtf.SelectionLength
        Dim intCurSty As Integer = -1
        Dim blnInGap As Boolean = False
        Dim blnInSort As Boolean = False
        For i As Integer = 0 To strText.Length - 1
            Dim chr As Char = strText.Chars(i)
            ' The marks are known by their pairing: a control may not report the colour of its
            ' last character (Mono gives the one before).
            If (chr = mchrGAP_BEGIN And Not blnInGap) Or (chr = mchrGAP_END And blnInGap) Then
                blnInGap = chr = mchrGAP_BEGIN
                sb.Append(If(blnInGap, "[gap]", "[/gap]"))
                sbMeta.Append("g"c)
            ElseIf (chr = mchrSORT_BEGIN And Not blnInSort) Or (chr = mchrSORT_END And blnInSort) Then
                blnInSort = chr = mchrSORT_BEGIN
                sb.Append(If(blnInSort, "[srt]", "[/srt]"))
                sbMeta.Append("s"c)
            Else
                rtf.Select(i, 1)
                Dim intSty As Integer = StyOfCol(rtf.SelectionColor)
                If intSty >= 0 And intSty <> intCurSty And vStys IsNot Nothing Then
                    sb.Append(TagOfSty(vStys, intSty))
                    intCurSty = intSty
                End If
                sb.Append(VocOfChar(chr))
                sbMeta.Append(ControlChars.NullChar)
            End If
        Next
        If blnInGap Then sb.Append("[/gap]")
        If blnInSort Then sb.Append("[/srt]")
        rtf.Select(intSelStart, intSelLength)
        mstrText = sb.ToString()
        mstrMeta = If(sbMeta.ToString().Replace(ControlChars.NullChar, "") = "", "", sbMeta.ToString())
    End Sub

    ''' <summary>
    ''' Writes the text into the control: each style in its font and colour at scale vintScaleAdd,
    ''' the characters marked "x" in vstrSpChMark underlined on a warning background. The caret goes
    ''' to vintSelStart (-1: the end).
    ''' </summary>
    Friend Sub ToControl(ByVal rtf As RichTextBox, Optional ByVal vintSelStart As Integer = -1, Optional ByVal vintScaleAdd As Integer = 0, _
                         Optional ByVal vstrSpChMark As String = "", Optional ByVal vStys As clsSty = Nothing, Optional ByVal vintCS As Integer = 0, _
                         Optional ByVal vColors As clsColors = Nothing, Optional ByVal vblnWithPar As Boolean = False)
        Dim intSty As Integer = 0
        Dim intChar As Integer = 0
        Dim intPos As Integer = 1
        Dim sbText As New System.Text.StringBuilder
        ' Runs of equal look: start, length, style, meta mark, wrong.
        Dim lstRuns As New List(Of Integer())
        vstrSpChMark = If(vstrSpChMark, "")
        Do While intPos <= Len(mstrText)
            Dim strToken As String = NextToken(mstrText, intPos)
            Dim strOut As String
            Dim eintOutMeta As menuMeta = menuMeta.None
            Select Case strToken
                Case "[/gap]" : strOut = mchrGAP_END : eintOutMeta = menuMeta.Gap
                Case "[srt]" : strOut = mchrSORT_BEGIN : eintOutMeta = menuMeta.Sort
                Case "[/srt]" : strOut = mchrSORT_END : eintOutMeta = menuMeta.Sort
                Case "[par]" : strOut = If(vblnWithPar, vbLf, " ")
                Case Else
                    If strToken.StartsWith("[gap") And strToken.Length > 1 Then
                        strOut = mchrGAP_BEGIN : eintOutMeta = menuMeta.Gap
                    ElseIf strToken.StartsWith("[sty ") Then
                        Dim intNew As Integer = StyOfTag(vStys, strToken)
                        If intNew >= 0 Then intSty = intNew
                        strOut = ""
                    Else
                        strOut = CharOfToken(strToken)
                    End If
            End Select
            If strOut <> "" Then
                Dim intWrong As Integer = If(eintOutMeta = menuMeta.None AndAlso Mid(vstrSpChMark, intChar + 1, 1) = "x", 1, 0)
                Dim intLast As Integer = lstRuns.Count - 1
                If intLast >= 0 AndAlso lstRuns(intLast)(2) = intSty AndAlso lstRuns(intLast)(3) = CInt(eintOutMeta) AndAlso lstRuns(intLast)(4) = intWrong Then
                    lstRuns(intLast)(1) += strOut.Length
                Else
                    lstRuns.Add(New Integer() {sbText.Length, strOut.Length, intSty, CInt(eintOutMeta), intWrong})
                End If
                sbText.Append(strOut)
                If eintOutMeta = menuMeta.None Then intChar += 1
            End If
        Loop
        ' The text goes in first and each run gets its look after, as a selection.
        rtf.Clear()
        rtf.Text = sbText.ToString()
        For Each intRun As Integer() In lstRuns
            rtf.Select(intRun(0), intRun(1))
            rtf.SelectionFont = FontOfSty(vStys, intRun(2), vintCS, -1, vintScaleAdd, If(intRun(4) = 1, FontStyle.Underline, FontStyle.Regular))
            rtf.SelectionColor = ColOfSty(intRun(2), CType(intRun(3), menuMeta))
            If intRun(4) = 1 Then
                Try
                    rtf.SelectionBackColor = Color.FromArgb(255, 210, 210)
                Catch exc As Exception
                End Try
            End If
        Next
        rtf.SelectionStart = If(vintSelStart < 0, rtf.TextLength, Math.Min(vintSelStart, rtf.TextLength))
        rtf.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Gives the selection of the control the font and colour of style vintSty (with a meta mark);
    ''' with vblnAllText the whole text, with vintSelLength > 0 that many characters from the caret.
    ''' </summary>
    Friend Shared Sub SetRTFToStyle(ByVal rtf As RichTextBox, ByVal vStys As clsSty, ByVal vintSty As Integer, ByVal vintCS As Integer, _
                                    ByVal vsngFac As Single, ByVal vintScaleAdd As Integer, ByVal vColors As clsColors, _
                                    ByVal vblnAllText As Boolean, ByVal vintSelLength As Integer, ByVal veintMeta As menuMeta)
        If vblnAllText Then
            rtf.SelectAll()
        ElseIf vintSelLength > 0 Then
            rtf.SelectionLength = Math.Min(vintSelLength, rtf.TextLength - rtf.SelectionStart)
        End If
        If vStys IsNot Nothing Then vintSty = vStys.ValidStyInd(vintSty)
        rtf.SelectionFont = FontOfSty(vStys, vintSty, vintCS, vsngFac, vintScaleAdd)
        rtf.SelectionColor = ColOfSty(vintSty, veintMeta)
    End Sub

    ''' <summary>
    ''' Prepares a typed character: it gets style rintCurSty, or, with none chosen (-1), the style
    ''' at the caret or the main style. Without a line (vblnNoLine) and for line breaks the key is
    ''' swallowed.
    ''' </summary>
    Friend Sub RTFKeyPress(ByVal rtf As RichTextBox, ByVal e As KeyPressEventArgs, ByVal vblnNoLine As Boolean, ByRef rintCurSty As Integer, _
                           Optional ByVal vsngFac As Single = -1, Optional ByVal vintScaleAdd As Integer = 0, Optional ByVal vblnEdit As Boolean = False, _
                           Optional ByVal vStys As clsSty = Nothing, Optional ByVal vintMainSty As Integer = 0, Optional ByVal vintCS As Integer = 0, _
                           Optional ByVal vColors As clsColors = Nothing)
        If vblnNoLine Or e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            e.Handled = True
            Exit Sub
        End If
        If Char.IsControl(e.KeyChar) Then Exit Sub
        Dim intSty As Integer = rintCurSty
        If intSty < 0 Then intSty = StyOfCol(rtf.SelectionColor)
        If intSty < 0 Then intSty = vintMainSty
        SetRTFToStyle(rtf, vStys, intSty, vintCS, vsngFac, vintScaleAdd, vColors, False, 0, menuMeta.None)
    End Sub

End Class
