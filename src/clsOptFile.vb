''' <summary>
''' The settings of an output form as "Key=Value" lines: the .vt3 settings files of the text
''' import and export, the export to a vocabulary file and the card print, and the per-file
''' preference string of the export. Line breaks and backslashes in values are escaped.
''' </summary>
Friend Class clsOptFile

    ''' <summary>
    ''' Keys are compared ignoring case, so "XDiv" and "xdiv" name one entry, and a later Set or a
    ''' later line in the text replaces the earlier value.
    ''' </summary>
    Private mdicValue As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Friend Sub SetStr(ByVal vstrKey As String, ByVal vstrValue As String)
        ' Nothing is stored as an empty string, so ToText never calls Replace on a null value.
        mdicValue(vstrKey) = If(vstrValue, "")
    End Sub

    Friend Sub SetInt(ByVal vstrKey As String, ByVal vintValue As Integer)
        ' The invariant culture keeps the text the same on every locale, so Int and Sng read back
        ' exactly what was written here.
        mdicValue(vstrKey) = vintValue.ToString(Globalization.CultureInfo.InvariantCulture)
    End Sub

    Friend Sub SetSng(ByVal vstrKey As String, ByVal vsngValue As Single)
        mdicValue(vstrKey) = vsngValue.ToString(Globalization.CultureInfo.InvariantCulture)
    End Sub

    Friend Sub SetBln(ByVal vstrKey As String, ByVal vblnValue As Boolean)
        mdicValue(vstrKey) = If(vblnValue, "1", "0")
    End Sub

    Friend Function Str(ByVal vstrKey As String, ByVal vstrDefault As String) As String
        Dim strValue As String = Nothing
        If mdicValue.TryGetValue(vstrKey, strValue) Then Return strValue
        Return vstrDefault
    End Function

    Friend Function Int(ByVal vstrKey As String, ByVal vintDefault As Integer) As Integer
        Dim intValue As Integer
        ' A missing key yields "", which fails to parse, so the default is returned; so do
        ' non-numeric text and values beyond Integer, e.g. "3000000000".
        If Integer.TryParse(Str(vstrKey, ""), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, intValue) Then Return intValue
        Return vintDefault
    End Function

    Friend Function Sng(ByVal vstrKey As String, ByVal vsngDefault As Single) As Single
        Dim sngValue As Single
        If Single.TryParse(Str(vstrKey, ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, sngValue) Then Return sngValue
        Return vsngDefault
    End Function

    Friend Function Bln(ByVal vstrKey As String, ByVal vblnDefault As Boolean) As Boolean
        ' Only "1" and "0" count; "True" or "yes" give the default.
        Select Case Str(vstrKey, "")
            Case "1" : Return True
            Case "0" : Return False
            Case Else : Return vblnDefault
        End Select
    End Function

    Friend Function ToText() As String
        Dim sb As New Text.StringBuilder
        For Each kvp As KeyValuePair(Of String, String) In mdicValue
            ' Backslashes are doubled before CR and LF become \r and \n; otherwise the backslash
            ' of a produced "\r" would be doubled too. E.g. a, backslash, b, CR is written as
            ' "a\\b\r". Keys are written as they stand.
            sb.Append(kvp.Key).Append("="c).Append(kvp.Value.Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n")).Append(vbCrLf)
        Next
        Return sb.ToString
    End Function

    Friend Shared Function FromText(ByVal vstrText As String) As clsOptFile
        Dim objOpt As New clsOptFile
        ' Both CRLF and bare LF end a line; empty lines are dropped.
        For Each strLine As String In If(vstrText, "").Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim intPos As Integer = strLine.IndexOf("="c)
            ' Only the first "=" splits, so values may contain "="; a line without "=" or starting
            ' with "=" is skipped.
            If intPos > 0 Then objOpt.mdicValue(strLine.Substring(0, intPos)) = Unescape(strLine.Substring(intPos + 1))
        Next
        Return objOpt
    End Function

    Private Shared Function Unescape(ByVal vstrValue As String) As String
        Dim sb As New Text.StringBuilder
        Dim i As Integer = 0
        Do While i < vstrValue.Length
            ' A backslash as the last character is kept as it is.
            If vstrValue(i) = "\"c AndAlso i + 1 < vstrValue.Length Then
                i += 1
                Select Case vstrValue(i)
                    Case "r"c : sb.Append(vbCr)
                    Case "n"c : sb.Append(vbLf)
                    ' Any other escaped character stands for itself, so "\\" gives one backslash.
                    Case Else : sb.Append(vstrValue(i))
                End Select
            Else
                sb.Append(vstrValue(i))
            End If
            i += 1
        Loop
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Writes the settings as UTF-8; returns 0, or -1 after an error message.
    ''' </summary>
    Friend Function Save(ByVal vstrPathFile As String) As Integer
        Try
            IO.File.WriteAllText(vstrPathFile, ToText(), Text.Encoding.UTF8)
            Return 0
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, "")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Reads a settings file; throws if it cannot be read (the callers catch or report it).
    ''' </summary>
    Friend Shared Function Load(ByVal vstrPathFile As String) As clsOptFile
        Return FromText(IO.File.ReadAllText(vstrPathFile, Text.Encoding.UTF8))
    End Function

End Class
