Friend Module modUtilities

    ' ===================== Texts =====================

    ''' <summary>
    ''' The text of a user string: "Text§01234§" gives "Text" (the text before the first "§",
    ''' which starts the text number). A string without a mark is returned whole.
    ''' </summary>
    Friend Function Ty(ByVal vstrText As String) As String
        Dim intPos As Integer
        If vstrText Is Nothing Then Return ""
        intPos = vstrText.IndexOf("§"c)
        If intPos < 0 Then Return vstrText
        Return vstrText.Substring(0, intPos)
    End Function

    ''' <summary>
    ''' Translates a whole form: the captions of the form, of all its controls, menu and tool
    ''' items and the texts of the tool tip lose their text marks.
    ''' </summary>
    Friend Sub Ty(ByVal vfrm As Form, ByVal vToolTip As ToolTip, ByVal veintForm As genuForm, ByVal veintMode As clsUserInterface.menuResolveMode)
        DoNothingWith(veintForm)
        DoNothingWith(veintMode)
        vfrm.Text = Ty(vfrm.Text)
        TyControls(vfrm.Controls, vToolTip)
        If vfrm.MainMenuStrip IsNot Nothing Then TyItems(vfrm.MainMenuStrip.Items)
        ' Components that are no controls: file dialogs and context menus.
        For Each fld As Reflection.FieldInfo In vfrm.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If GetType(FileDialog).IsAssignableFrom(fld.FieldType) Then
                Dim dlg As FileDialog = DirectCast(fld.GetValue(vfrm), FileDialog)
                If dlg IsNot Nothing Then dlg.Title = Ty(dlg.Title)
            ElseIf GetType(ContextMenuStrip).IsAssignableFrom(fld.FieldType) Then
                Dim cms As ContextMenuStrip = DirectCast(fld.GetValue(vfrm), ContextMenuStrip)
                If cms IsNot Nothing Then TyItems(cms.Items)
            End If
        Next
        If vToolTip IsNot Nothing Then
            Dim strTip As String = vToolTip.GetToolTip(vfrm)
            If strTip <> "" Then vToolTip.SetToolTip(vfrm, Ty(strTip))
        End If
    End Sub

    Private Sub TyControls(ByVal vctrls As Control.ControlCollection, ByVal vToolTip As ToolTip)
        Dim strTip As String
        For Each ctl As Control In vctrls
            If Not (TypeOf ctl Is TextBoxBase) AndAlso ctl.Text IsNot Nothing AndAlso ctl.Text.Contains("§") Then
                ctl.Text = Ty(ctl.Text)
            End If
            If vToolTip IsNot Nothing Then
                strTip = vToolTip.GetToolTip(ctl)
                If strTip.Contains("§") Then vToolTip.SetToolTip(ctl, Ty(strTip))
            End If
            If TypeOf ctl Is ToolStrip Then TyItems(DirectCast(ctl, ToolStrip).Items)
            If TypeOf ctl Is ComboBox Then
                Dim cbo As ComboBox = DirectCast(ctl, ComboBox)
                For intI As Integer = 0 To cbo.Items.Count - 1
                    If TypeOf cbo.Items(intI) Is String AndAlso CStr(cbo.Items(intI)).Contains("§") Then cbo.Items(intI) = Ty(CStr(cbo.Items(intI)))
                Next
            End If
            If ctl.ContextMenuStrip IsNot Nothing Then TyItems(ctl.ContextMenuStrip.Items)
            If ctl.HasChildren Then TyControls(ctl.Controls, vToolTip)
        Next
    End Sub

    Private Sub TyItems(ByVal vitems As ToolStripItemCollection)
        For Each itm As ToolStripItem In vitems
            If itm.Text IsNot Nothing AndAlso itm.Text.Contains("§") Then itm.Text = Ty(itm.Text)
            If itm.ToolTipText IsNot Nothing AndAlso itm.ToolTipText.Contains("§") Then itm.ToolTipText = Ty(itm.ToolTipText)
            If TypeOf itm Is ToolStripDropDownItem Then TyItems(DirectCast(itm, ToolStripDropDownItem).DropDownItems)
        Next
    End Sub

    ''' <summary>
    ''' Fills the places "~1", "~2" … of a text with the arguments (the first argument goes
    ''' to "~1"). Places without an argument stay.
    ''' </summary>
    Friend Function Tx(ByVal vstrText As String, ByVal ParamArray vastrArg() As String) As String
        Dim sbl As New Text.StringBuilder
        Dim intPos As Integer = 0
        Dim intNum As Integer
        Dim intLen As Integer
        If vstrText Is Nothing Then Return ""
        If vastrArg Is Nothing Then Return vstrText
        ' One pass, so that an argument holding "~2" is not filled again.
        Do While intPos < vstrText.Length
            If vstrText(intPos) = "~"c AndAlso intPos + 1 < vstrText.Length AndAlso Char.IsDigit(vstrText(intPos + 1)) Then
                intLen = 1
                Do While intPos + 1 + intLen < vstrText.Length AndAlso Char.IsDigit(vstrText(intPos + 1 + intLen))
                    intLen += 1
                Loop
                intNum = CInt(vstrText.Substring(intPos + 1, intLen))
                If intNum >= 1 And intNum <= vastrArg.Length Then
                    sbl.Append(vastrArg(intNum - 1))
                    intPos += 1 + intLen
                    Continue Do
                End If
            End If
            sbl.Append(vstrText(intPos))
            intPos += 1
        Loop
        Return sbl.ToString
    End Function

    ''' <summary>The singular for exactly one, else the plural.</summary>
    Friend Function SingOrPl(ByVal vstrSing As String, ByVal vstrPl As String, ByVal vsngN As Single) As String
        Return IIfStr(vsngN = 1, vstrSing, vstrPl)
    End Function

    ''' <summary>The text shown for an entry that is not found.</summary>
    Friend Function NoMatchText() As String
        Return Ty("(Eintrag nicht gefunden)")
    End Function

    ' ===================== Strings =====================

    ''' <summary>Replaces every vstrFind in vstr (case sensitive); Nothing counts as "".</summary>
    Friend Function SReplace(ByVal vstr As String, ByVal vstrFind As String, ByVal vstrReplace As String) As String
        If vstr Is Nothing Then Return ""
        If String.IsNullOrEmpty(vstrFind) Then Return vstr
        Return vstr.Replace(vstrFind, If(vstrReplace, ""))
    End Function

    Friend Function StrBeginsWith(ByVal vstr As String, ByVal vstrBegin As String) As Boolean
        If vstr Is Nothing Or vstrBegin Is Nothing Then Return False
        Return vstr.StartsWith(vstrBegin, StringComparison.Ordinal)
    End Function

    Friend Function StrEndsWith(ByVal vstr As String, ByVal vstrEnd As String) As Boolean
        If vstr Is Nothing Or vstrEnd Is Nothing Then Return False
        Return vstr.EndsWith(vstrEnd, StringComparison.Ordinal)
    End Function

    ''' <summary>The string without its characters vintFrom to vintTo (1-based, both included).</summary>
    Friend Function StrWithoutMid(ByVal vstr As String, ByVal vintFrom As Integer, ByVal vintTo As Integer) As String
        If vstr Is Nothing Then Return ""
        vintFrom = MaxInt(vintFrom, 1)
        vintTo = MinInt(vintTo, vstr.Length)
        If vintTo < vintFrom Then Return vstr
        Return vstr.Substring(0, vintFrom - 1) & vstr.Substring(vintTo)
    End Function

    ''' <summary>
    ''' Takes the part before the first vstrSep off the front of rstr and returns it; without
    ''' a separator the whole rest is returned and rstr becomes "".
    ''' </summary>
    Friend Function NextStr(ByRef rstr As String, ByVal vstrSep As String) As String
        Dim intPos As Integer
        If rstr Is Nothing Then rstr = ""
        intPos = InStr(rstr, vstrSep, CompareMethod.Binary)
        If intPos = 0 Or vstrSep = "" Then
            NextStr = rstr
            rstr = ""
        Else
            NextStr = Left(rstr, intPos - 1)
            rstr = Mid(rstr, intPos + Len(vstrSep))
        End If
    End Function

    ''' <summary>
    ''' The first place from vintStart on where one of the separators occurs; vstrSeps lists
    ''' them divided by "&amp;". rstrFound gets the separator found (the longest at that
    ''' place). 0 when none occurs. vblnIgnoreCase compares without case.
    ''' </summary>
    Friend Function NextSd(ByVal vintStart As Integer, ByVal vstr As String, ByVal vstrSeps As String, ByVal vblnIgnoreCase As Boolean, ByRef rstrFound As String) As Integer
        Dim intBest As Integer = 0
        Dim intPos As Integer
        rstrFound = ""
        If vstr Is Nothing OrElse vintStart > Len(vstr) OrElse vintStart < 1 Then Return 0
        For Each strSep As String In Split(vstrSeps, "&")
            If strSep <> "" Then
                intPos = InStr(vintStart, vstr, strSep, IIf(vblnIgnoreCase, CompareMethod.Text, CompareMethod.Binary))
                If intPos > 0 AndAlso (intBest = 0 OrElse intPos < intBest OrElse (intPos = intBest And Len(strSep) > Len(rstrFound))) Then
                    intBest = intPos
                    rstrFound = Mid(vstr, intPos, Len(strSep))
                End If
            End If
        Next
        Return intBest
    End Function

    ''' <summary>Removes every tag from vstrOpen to the next vstrClose (both included).</summary>
    Friend Function RemoveTags(ByVal vstr As String, ByVal vstrOpen As String, ByVal vstrClose As String) As String
        Dim sbl As New Text.StringBuilder
        Dim intPos As Integer = 0
        Dim intOpen, intClose As Integer
        If vstr Is Nothing Then Return ""
        Do
            intOpen = vstr.IndexOf(vstrOpen, intPos, StringComparison.Ordinal)
            If intOpen < 0 Then Exit Do
            intClose = vstr.IndexOf(vstrClose, intOpen + vstrOpen.Length, StringComparison.Ordinal)
            If intClose < 0 Then Exit Do
            sbl.Append(vstr, intPos, intOpen - intPos)
            intPos = intClose + vstrClose.Length
        Loop
        sbl.Append(vstr.Substring(intPos))
        Return sbl.ToString
    End Function

    ''' <summary>
    ''' Keeps the tags of the text (from vstrOpen to vstrClose) and drops the rest; with
    ''' vblnKeepBrackets the tags keep their brackets, with vblnSeparate a blank divides them.
    ''' </summary>
    Friend Function TagsOnly(ByVal vstr As String, ByVal vstrOpen As String, ByVal vstrClose As String, ByVal vblnKeepBrackets As Boolean, ByVal vblnSeparate As Boolean) As String
        Dim sbl As New Text.StringBuilder
        Dim intPos As Integer = 0
        Dim intOpen, intClose As Integer
        If vstr Is Nothing Then Return ""
        Do
            intOpen = vstr.IndexOf(vstrOpen, intPos, StringComparison.Ordinal)
            If intOpen < 0 Then Exit Do
            intClose = vstr.IndexOf(vstrClose, intOpen + vstrOpen.Length, StringComparison.Ordinal)
            If intClose < 0 Then Exit Do
            If vblnSeparate And sbl.Length > 0 Then sbl.Append(" ")
            If vblnKeepBrackets Then
                sbl.Append(vstr, intOpen, intClose + vstrClose.Length - intOpen)
            Else
                sbl.Append(vstr, intOpen + vstrOpen.Length, intClose - intOpen - vstrOpen.Length)
            End If
            intPos = intClose + vstrClose.Length
        Loop
        Return sbl.ToString
    End Function

    ''' <summary>
    ''' The content of the vintN-th tag that starts with vstrOpen (the tag's head runs to its
    ''' "]") and ends with vstrClose; with vblnWithTags the tags are kept. vstrDefault if there
    ''' is no such tag.
    ''' </summary>
    Friend Function TagCont(ByVal vintN As Integer, ByVal vstr As String, ByVal vstrOpen As String, ByVal vstrClose As String, ByVal vblnWithTags As Boolean, ByVal vstrDefault As String) As String
        Dim intOpen As Integer = -1
        Dim intHeadEnd, intClose As Integer
        Dim intI As Integer
        If vstr Is Nothing Then Return vstrDefault
        intClose = -1
        For intI = 1 To vintN
            intOpen = vstr.IndexOf(vstrOpen, intClose + 1, StringComparison.Ordinal)
            If intOpen < 0 Then Return vstrDefault
            intHeadEnd = vstr.IndexOf("]", intOpen + vstrOpen.Length - 1, StringComparison.Ordinal)
            If intHeadEnd < 0 Then Return vstrDefault
            intClose = vstr.IndexOf(vstrClose, intHeadEnd + 1, StringComparison.Ordinal)
            If intClose < 0 Then Return vstrDefault
        Next
        If vblnWithTags Then Return vstr.Substring(intOpen, intClose + vstrClose.Length - intOpen)
        Return vstr.Substring(intHeadEnd + 1, intClose - intHeadEnd - 1)
    End Function

    ''' <summary>True when the place vintPos (1-based) lies inside a pair vstrOpen … vstrClose.</summary>
    Friend Function TagsEmbracePos(ByVal vstr As String, ByVal vintPos As Integer, ByVal vstrOpen As String, ByVal vstrClose As String) As Boolean
        Dim intLevel As Integer = 0
        Dim intI As Integer = 1
        If vstr Is Nothing Then Return False
        Do While intI < vintPos And intI <= Len(vstr)
            If Mid(vstr, intI, Len(vstrOpen)) = vstrOpen Then
                intLevel += 1
                intI += Len(vstrOpen)
            ElseIf Mid(vstr, intI, Len(vstrClose)) = vstrClose Then
                If intLevel > 0 Then intLevel -= 1
                intI += Len(vstrClose)
            Else
                intI += 1
            End If
        Loop
        Return intLevel > 0
    End Function

    ''' <summary>Square brackets of a plain text become the tags [H61] and [H63] of the entry text.</summary>
    Friend Sub ReplaceBr(ByRef rstr As String)
        rstr = SReplace(rstr, "[", strH61)
        rstr = SReplace(rstr, "]", "[H63]")
        rstr = SReplace(rstr, strH61, "[H61]")
    End Sub

    ''' <summary>The tags [H61] and [H63] of an entry text become plain square brackets.</summary>
    Friend Sub RemoveBr(ByRef rstr As String)
        rstr = SReplace(rstr, "[H61]", "[")
        rstr = SReplace(rstr, "[H63]", "]")
    End Sub

    ''' <summary>The text without its media references ([med]…[/med]).</summary>
    Friend Function NoMedRefs(ByVal vstr As String) As String
        Return RemoveBlocks(vstr, "[med]", "[/med]")
    End Function

    ''' <summary>The text without its sorting parts ([srt]…[/srt]).</summary>
    Friend Function NoSort(ByVal vstr As String) As String
        Return RemoveBlocks(vstr, "[srt]", "[/srt]")
    End Function

    ''' <summary>The text with its gaps as plain text: the gap tags go, their content stays.</summary>
    Friend Function NoGapRefs(ByVal vstr As String) As String
        Return SReplace(RemoveTags(vstr, "[gap", "]"), "[/gap]", "")
    End Function

    Private Function RemoveBlocks(ByVal vstr As String, ByVal vstrOpen As String, ByVal vstrClose As String) As String
        Dim intOpen, intClose As Integer
        If vstr Is Nothing Then Return ""
        Do
            intOpen = vstr.IndexOf(vstrOpen, StringComparison.Ordinal)
            If intOpen < 0 Then Exit Do
            intClose = vstr.IndexOf(vstrClose, intOpen, StringComparison.Ordinal)
            If intClose < 0 Then Exit Do
            vstr = vstr.Remove(intOpen, intClose + vstrClose.Length - intOpen)
        Loop
        Return vstr
    End Function

    ''' <summary>
    ''' The shortcut of the style in force at the place vintPos (1-based) of the text: the last
    ''' "[sty X]" before it, else vstrDefault.
    ''' </summary>
    Friend Function StyleAt(ByVal vstr As String, ByVal vintPos As Integer, ByVal vstrDefault As String) As String
        Dim intI As Integer
        Dim intEnd As Integer
        If vstr Is Nothing Or vintPos < 1 Then Return vstrDefault
        intI = InStrRev(vstr, "[sty ", MinInt(vintPos, Len(vstr)), CompareMethod.Binary)
        If intI = 0 Then Return vstrDefault
        intEnd = InStr(intI, vstr, "]", CompareMethod.Binary)
        If intEnd = 0 Then Return vstrDefault
        Return Mid(vstr, intI + Len("[sty "), intEnd - intI - Len("[sty "))
    End Function

    ''' <summary>
    ''' Drops style tags that change nothing: a style tag followed directly by another, and a
    ''' style tag that repeats the style in force.
    ''' </summary>
    Friend Function StyleSimplify(ByVal vstr As String) As String
        Dim sbl As New Text.StringBuilder
        Dim intPos As Integer = 0
        Dim intOpen, intClose As Integer
        Dim strCur As String = Nothing
        Dim strPending As String = Nothing
        If vstr Is Nothing Then Return ""
        Do
            intOpen = vstr.IndexOf("[sty ", intPos, StringComparison.Ordinal)
            If intOpen < 0 Then Exit Do
            intClose = vstr.IndexOf("]", intOpen, StringComparison.Ordinal)
            If intClose < 0 Then Exit Do
            If intOpen > intPos Then
                If strPending IsNot Nothing AndAlso strPending <> strCur Then
                    sbl.Append("[sty " & strPending & "]")
                    strCur = strPending
                End If
                strPending = Nothing
                sbl.Append(vstr, intPos, intOpen - intPos)
            End If
            strPending = vstr.Substring(intOpen + 5, intClose - intOpen - 5)
            intPos = intClose + 1
        Loop
        If intPos < vstr.Length Then
            If strPending IsNot Nothing AndAlso strPending <> strCur Then sbl.Append("[sty " & strPending & "]")
            sbl.Append(vstr.Substring(intPos))
        End If
        Return sbl.ToString
    End Function

    ' ===================== Numbers =====================

    Friend Function MinInt(ByVal v1 As Integer, ByVal v2 As Integer) As Integer
        Return If(v1 < v2, v1, v2)
    End Function

    Friend Function MaxInt(ByVal v1 As Integer, ByVal v2 As Integer) As Integer
        Return If(v1 > v2, v1, v2)
    End Function

    Friend Function MinSho(ByVal v1 As Short, ByVal v2 As Short) As Short
        Return If(v1 < v2, v1, v2)
    End Function

    Friend Function MinSng(ByVal v1 As Single, ByVal v2 As Single) As Single
        Return If(v1 < v2, v1, v2)
    End Function

    Friend Function MaxSng(ByVal v1 As Single, ByVal v2 As Single) As Single
        Return If(v1 > v2, v1, v2)
    End Function

    ''' <summary>The value held within vMin to vMax (vMin wins if vMax is lower).</summary>
    Friend Function MinMaxInt(ByVal v As Double, ByVal vintMin As Integer, ByVal vintMax As Integer) As Integer
        If v > vintMax Then v = vintMax
        If v < vintMin Then v = vintMin
        Return CInt(v)
    End Function

    Friend Function MinMaxSho(ByVal v As Double, ByVal vshoMin As Short, ByVal vshoMax As Short) As Short
        If v > vshoMax Then v = vshoMax
        If v < vshoMin Then v = vshoMin
        Return CShort(v)
    End Function

    Friend Function MinMaxSng(ByVal v As Single, ByVal vsngMin As Single, ByVal vsngMax As Single) As Single
        If v > vsngMax Then v = vsngMax
        If v < vsngMin Then v = vsngMin
        Return v
    End Function

    Friend Function MinMaxDbl(ByVal v As Double, ByVal vdblMin As Double, ByVal vdblMax As Double) As Double
        If v > vdblMax Then v = vdblMax
        If v < vdblMin Then v = vdblMin
        Return v
    End Function

    Friend Function MinMaxDtm(ByVal v As Date, ByVal vdtmMin As Date, ByVal vdtmMax As Date) As Date
        If v > vdtmMax Then v = vdtmMax
        If v < vdtmMin Then v = vdtmMin
        Return v
    End Function

    Friend Sub SwapInt(ByRef r1 As Integer, ByRef r2 As Integer)
        Dim int As Integer = r1
        r1 = r2
        r2 = int
    End Sub

    Friend Sub SwapSho(ByRef r1 As Short, ByRef r2 As Short)
        Dim sho As Short = r1
        r1 = r2
        r2 = sho
    End Sub

    Friend Function IIfBln(ByVal vbln As Boolean, ByVal vTrue As Boolean, ByVal vFalse As Boolean) As Boolean
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfByt(ByVal vbln As Boolean, ByVal vTrue As Byte, ByVal vFalse As Byte) As Byte
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfChr(ByVal vbln As Boolean, ByVal vTrue As Char, ByVal vFalse As Char) As Char
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfCol(ByVal vbln As Boolean, ByVal vTrue As Color, ByVal vFalse As Color) As Color
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfDtm(ByVal vbln As Boolean, ByVal vTrue As Date, ByVal vFalse As Date) As Date
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfInt(ByVal vbln As Boolean, ByVal vTrue As Integer, ByVal vFalse As Integer) As Integer
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfSho(ByVal vbln As Boolean, ByVal vTrue As Short, ByVal vFalse As Short) As Short
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfSng(ByVal vbln As Boolean, ByVal vTrue As Single, ByVal vFalse As Single) As Single
        If vbln Then Return vTrue Else Return vFalse
    End Function

    Friend Function IIfStr(ByVal vbln As Boolean, ByVal vTrue As String, ByVal vFalse As String) As String
        If vbln Then Return vTrue Else Return vFalse
    End Function

    ' ===================== Culture (texts the user reads and types) =====================

    Friend Function CultStr(ByVal vint As Integer, Optional ByVal vblnGroup As Boolean = False) As String
        Return vint.ToString(IIf(vblnGroup, "#,##0", "0").ToString, Globalization.CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' A number as the user writes it; vintDecimals fixes the places after the point
    ''' (-1: as many as needed).
    ''' </summary>
    Friend Function CultStr(ByVal vdbl As Double, Optional ByVal vintDecimals As Integer = -1, Optional ByVal vblnGroup As Boolean = False) As String
        Dim strFormat As String
        If vintDecimals < 0 Then
            If vblnGroup Then strFormat = "#,##0.##########" Else strFormat = "0.##########"
        Else
            strFormat = IIfStr(vblnGroup, "#,##0", "0")
            If vintDecimals > 0 Then strFormat = strFormat & "." & New String("0"c, vintDecimals)
        End If
        Return vdbl.ToString(strFormat, Globalization.CultureInfo.CurrentCulture)
    End Function

    Friend Function CultStr(ByVal vsng As Single, Optional ByVal vintDecimals As Integer = -1, Optional ByVal vblnGroup As Boolean = False) As String
        ' Through the decimal text, so that 0.1! does not become 0.100000001.
        Return CultStr(CDbl(CDec(vsng)), vintDecimals, vblnGroup)
    End Function

    ''' <summary>A date as the user writes it, with its time if vblnWithTime.</summary>
    Friend Function CultStr(ByVal vdtm As Date, ByVal vblnWithTime As Boolean) As String
        If vblnWithTime Then Return vdtm.ToString("g", Globalization.CultureInfo.CurrentCulture)
        Return vdtm.ToString("d", Globalization.CultureInfo.CurrentCulture)
    End Function

    Friend Function CultInt(ByVal vstr As String, ByVal vintDefault As Integer) As Integer
        Dim dbl As Double
        If Double.TryParse(Trim(vstr), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, dbl) AndAlso dbl >= Integer.MinValue AndAlso dbl <= Integer.MaxValue Then
            Return CInt(dbl)
        End If
        Return vintDefault
    End Function

    Friend Function CultSng(ByVal vstr As String, ByVal vsngDefault As Single) As Single
        Dim sng As Single
        If Single.TryParse(Trim(vstr), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, sng) Then Return sng
        Return vsngDefault
    End Function

    Friend Function CultDbl(ByVal vstr As String, ByVal vdblDefault As Double) As Double
        Dim dbl As Double
        If Double.TryParse(Trim(vstr), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, dbl) Then Return dbl
        Return vdblDefault
    End Function

    ''' <summary>A date as the user writes it; DtmMinValue if it is none.</summary>
    Friend Function CultDtm(ByVal vstr As String) As Date
        Dim dtm As Date
        If Date.TryParse(Trim(vstr), Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dtm) Then Return dtm
        Return DtmMinValue()
    End Function

    ' ===================== Data (texts in files, culture free) =====================

    Friend Function DataStr(ByVal vobj As Object) As String
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return ""
        If TypeOf vobj Is Boolean Then Return IIfStr(CBool(vobj), "True", "False")
        If TypeOf vobj Is Date Then Return CDate(vobj).ToString("s", Globalization.CultureInfo.InvariantCulture)
        If TypeOf vobj Is IFormattable Then Return DirectCast(vobj, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
        Return vobj.ToString
    End Function

    Friend Function DataInt(ByVal vstr As String, Optional ByVal vintDefault As Integer = 0) As Integer
        Dim int As Integer
        If Integer.TryParse(Trim(vstr), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, int) Then Return int
        Return vintDefault
    End Function

    Friend Function DataSho(ByVal vstr As String, Optional ByVal vshoDefault As Short = 0) As Short
        Dim sho As Short
        If Short.TryParse(Trim(vstr), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, sho) Then Return sho
        Return vshoDefault
    End Function

    ' ===================== Objects (cells of data rows) =====================

    ''' <summary>The object as text: vstrNull for Nothing or DBNull, vstrError if it is no text.</summary>
    Friend Function ObjStr(ByVal vobj As Object, Optional ByVal vstrNull As String = "", Optional ByVal vstrError As String = "") As String
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return vstrNull
        Try
            Return CStr(vobj)
        Catch exc As Exception
            Return vstrError
        End Try
    End Function

    Friend Function ObjInt(ByVal vobj As Object, Optional ByVal vintNull As Integer = 0, Optional ByVal vintError As Integer = 0) As Integer
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return vintNull
        Try
            Return CInt(vobj)
        Catch exc As Exception
            Return vintError
        End Try
    End Function

    Friend Function ObjSng(ByVal vobj As Object, Optional ByVal vsngNull As Single = 0, Optional ByVal vsngError As Single = 0) As Single
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return vsngNull
        Try
            If TypeOf vobj Is Date Then Return CSng(DblOfDtm(CDate(vobj)))
            Return CSng(vobj)
        Catch exc As Exception
            Return vsngError
        End Try
    End Function

    Friend Function ObjBln(ByVal vobj As Object, Optional ByVal vblnNull As Boolean = False, Optional ByVal vblnError As Boolean = False) As Boolean
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return vblnNull
        Try
            Return CBool(vobj)
        Catch exc As Exception
            Return vblnError
        End Try
    End Function

    ''' <summary>The object as a date; DtmMinValue for Nothing, DBNull or no date.</summary>
    Friend Function ObjDtm(ByVal vobj As Object) As Date
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return DtmMinValue()
        Try
            Return CDate(vobj)
        Catch exc As Exception
            Return DtmMinValue()
        End Try
    End Function

    ' ===================== Dates =====================

    ''' <summary>The date that stands for "no date".</summary>
    Friend Function DtmMinValue() As Date
        Return Date.MinValue
    End Function

    ''' <summary>The date as a number of days (with the time as a fraction), as OLE dates count.</summary>
    Friend Function DblOfDtm(ByVal vdtm As Date) As Double
        Return vdtm.ToOADate
    End Function

    Friend Function DtmOfDbl(ByVal vdbl As Double) As Date
        Return Date.FromOADate(vdbl)
    End Function

    ''' <summary>The day number of the date (the time is dropped).</summary>
    Friend Function IntOfDtm(ByVal vdtm As Date) As Integer
        Return CInt(Math.Floor(vdtm.Date.ToOADate))
    End Function

    ' ===================== Paths and files =====================

    Friend Function DirSep() As String
        Return IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>Ends the path with a directory separator (an empty path stays empty).</summary>
    Friend Sub AddDirSep(ByRef rstrPath As String)
        If String.IsNullOrEmpty(rstrPath) Then Exit Sub
        If Not (rstrPath.EndsWith("\") Or rstrPath.EndsWith("/")) Then rstrPath = rstrPath & DirSep()
    End Sub

    ''' <summary>The path and the file joined by one separator.</summary>
    Friend Function PathAndFile(ByVal vstrPath As String, ByVal vstrFile As String) As String
        Dim strPath As String = If(vstrPath, "")
        If strPath = "" Then Return If(vstrFile, "")
        AddDirSep(strPath)
        Return strPath & If(vstrFile, "")
    End Function

    ''' <summary>The path of a path and file, with its closing separator.</summary>
    Friend Function PathOf(ByVal vstrPathFile As String) As String
        Dim intPos As Integer
        If vstrPathFile Is Nothing Then Return ""
        intPos = vstrPathFile.LastIndexOfAny(New Char() {"\"c, "/"c})
        If intPos < 0 Then Return ""
        Return vstrPathFile.Substring(0, intPos + 1)
    End Function

    Friend Function PathExists(ByVal vstrPath As String) As Boolean
        If String.IsNullOrEmpty(vstrPath) Then Return False
        Return IO.Directory.Exists(vstrPath)
    End Function

    Friend Function FileExists(ByVal vstrPathFile As String) As Boolean
        If String.IsNullOrEmpty(vstrPathFile) Then Return False
        Return IO.File.Exists(vstrPathFile)
    End Function

    ''' <summary>The suffix of a file name, without its dot unless vblnWithDot ("" if none).</summary>
    Friend Function SuffixOfFile(ByVal vstrFile As String, ByVal vblnWithDot As Boolean) As String
        Dim intDot As Integer
        If vstrFile Is Nothing Then Return ""
        intDot = vstrFile.LastIndexOf("."c)
        If intDot < 0 OrElse vstrFile.IndexOfAny(New Char() {"\"c, "/"c}, intDot) >= 0 Then Return ""
        Return vstrFile.Substring(intDot + IIfInt(vblnWithDot, 0, 1))
    End Function

    ''' <summary>
    ''' The file name without the suffix vstrSuffix (with its dot) if it ends with it; the case
    ''' counts only with vblnCaseSensitive.
    ''' </summary>
    Friend Function NoSuffix(ByVal vstrFile As String, ByVal vstrSuffix As String, Optional ByVal vblnCaseSensitive As Boolean = False) As String
        If vstrFile Is Nothing Then Return ""
        If vstrFile.EndsWith(vstrSuffix, IIf(vblnCaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) Then
            Return vstrFile.Substring(0, vstrFile.Length - vstrSuffix.Length)
        End If
        Return vstrFile
    End Function

    ''' <summary>The file name with the suffix vstrSuffix (with its dot), unless it has it.</summary>
    Friend Function WithSuffix(ByVal vstrFile As String, ByVal vstrSuffix As String) As String
        If vstrFile Is Nothing Then vstrFile = ""
        If vstrFile.EndsWith(vstrSuffix, StringComparison.OrdinalIgnoreCase) Then Return vstrFile
        Return vstrFile & vstrSuffix
    End Function

    ''' <summary>
    ''' True for a character that cannot stand in a file name (vblnIsFileName: also the
    ''' separators of paths). Control characters (as the back key) are valid with vblnControlValid.
    ''' </summary>
    Friend Function IsInvalidFileNameChar(ByVal vchr As Char, ByVal vblnControlValid As Boolean, ByVal vblnIsFileName As Boolean) As Boolean
        If Char.IsControl(vchr) Then Return Not vblnControlValid
        If vblnIsFileName Then
            Return Array.IndexOf(IO.Path.GetInvalidFileNameChars, vchr) >= 0 OrElse "\/:*?""<>|".IndexOf(vchr) >= 0
        End If
        Return Array.IndexOf(IO.Path.GetInvalidPathChars, vchr) >= 0 OrElse "*?""<>|".IndexOf(vchr) >= 0
    End Function

    ''' <summary>Creates all missing folders of the path (of its folder if vblnIsPathFile).</summary>
    Friend Sub CreateDirTree(ByVal vstrPath As String, ByVal vblnIsPathFile As Boolean)
        Dim strPath As String = IIfStr(vblnIsPathFile, PathOf(vstrPath), vstrPath)
        If strPath = "" Then Exit Sub
        IO.Directory.CreateDirectory(strPath)
    End Sub

    ''' <summary>Deletes the file if it exists; a failure is only reported to the developer.</summary>
    Friend Sub SecureKill(ByVal vstrPathFile As String)
        Try
            If FileExists(vstrPathFile) Then IO.File.Delete(vstrPathFile)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, vstrPathFile, "")
        End Try
    End Sub

    ''' <summary>The length of the file in bytes; 0 if it does not exist.</summary>
    Friend Function SecureFileSize(ByVal vstrPathFile As String) As Long
        Try
            If FileExists(vstrPathFile) Then Return New IO.FileInfo(vstrPathFile).Length
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, vstrPathFile, "")
        End Try
        Return 0
    End Function

    ''' <summary>The files of the folder that match the pattern (sorted); Nothing if the folder is missing.</summary>
    Friend Function SecureGetFiles(ByVal vstrPath As String, ByVal vstrPattern As String) As String()
        Dim astr() As String
        Try
            If Not PathExists(vstrPath) Then Return Nothing
            astr = IO.Directory.GetFiles(vstrPath, vstrPattern)
            Array.Sort(astr, StringComparer.OrdinalIgnoreCase)
            Return astr
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, vstrPath, "")
            Return Nothing
        End Try
    End Function

    ''' <summary>Closes a reader or writer and its stream; Nothing and closed ones are skipped.</summary>
    Friend Sub SecureClose(ByVal vobjReaderWriter As IDisposable, ByVal vstm As IO.Stream)
        Try
            If vobjReaderWriter IsNot Nothing Then vobjReaderWriter.Dispose()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
        End Try
        Try
            If vstm IsNot Nothing Then vstm.Dispose()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
        End Try
    End Sub

    ''' <summary>Moves the stream to the position (from its start).</summary>
    Friend Sub SetFileStreamPosition(ByVal vstm As IO.Stream, ByVal vlngPos As Long)
        vstm.Seek(vlngPos, IO.SeekOrigin.Begin)
    End Sub

    ' ===================== Others =====================

    ''' <summary>The kind of view of a media type.</summary>
    Friend Function MedTypeViewOfMedType(ByVal veintMT As genuMT) As genuMTView
        Select Case veintMT
            Case genuMT.Aud : Return genuMTView.Aud
            Case genuMT.Pic : Return genuMTView.Pic
            Case genuMT.Vid : Return genuMTView.Vid
            Case genuMT.Txt : Return genuMTView.Txt
            Case genuMT.Pho : Return genuMTView.PhoIPA
            Case Else : Return genuMTView.Unknown
        End Select
    End Function

    ''' <summary>Saves the user's data (last use and name).</summary>
    Friend Sub SaveUser(ByVal vUser As clsUser)
        Try
            vUser.Save()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", Ty("Fehler beim Speichern der Benutzerdaten"))
        End Try
    End Sub

End Module
