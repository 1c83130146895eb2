''' <summary>
''' Saves and loads the Friend fields of an options object as "Key=Value" lines (invariant
''' culture). Arrays are written as one key per element, "Name(i)". Missing keys keep the
''' defaults that the object's constructor set.
''' </summary>
Friend Class clsSettingsFile

    Private Const mstrARRAY_SEP As String = "|"

    ''' <summary>
    ''' Both Friend and Private instance fields are read; shared fields are not.
    ''' </summary>
    Private Shared Function Fields(ByVal vobj As Object) As Reflection.FieldInfo()
        Return vobj.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
    End Function

    ''' <summary>
    ''' Only these types are written by Save and read by Load; fields of any other type are ignored.
    ''' </summary>
    Private Shared Function IsSimple(ByVal vtyp As Type) As Boolean
        Return vtyp.IsEnum OrElse vtyp Is GetType(Boolean) OrElse vtyp Is GetType(Byte) OrElse vtyp Is GetType(Short) _
            OrElse vtyp Is GetType(Integer) OrElse vtyp Is GetType(Long) OrElse vtyp Is GetType(Single) _
            OrElse vtyp Is GetType(Double) OrElse vtyp Is GetType(String) OrElse vtyp Is GetType(Date)
    End Function

    Private Shared Function ToText(ByVal vobj As Object) As String
        If vobj Is Nothing Then Return ""
        ' The round-trip format keeps the date's kind, which FromText restores with RoundtripKind.
        If TypeOf vobj Is Date Then Return CDate(vobj).ToString("o", Globalization.CultureInfo.InvariantCulture)
        ' Enums are written as numbers: a value of 3 is written "3", not its member name.
        If vobj.GetType().IsEnum Then Return CLng(vobj).ToString(Globalization.CultureInfo.InvariantCulture)
        ' The invariant culture writes 1.5 with a point on every system, so the file reads back
        ' the same elsewhere.
        Dim strText As String = Convert.ToString(vobj, Globalization.CultureInfo.InvariantCulture)
        ' Line breaks and backslashes are escaped, so every value stays on its line.
        Return strText.Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n")
    End Function

    ''' <summary>
    ''' Only strings are unescaped: "a\nb" gives a line feed between a and b, and "C:\\x" gives
    ''' "C:\x". Other types are parsed in the invariant culture; a value that fails throws, and Load
    ''' catches it.
    ''' </summary>
    Private Shared Function FromText(ByVal vstrText As String, ByVal vtyp As Type) As Object
        If vtyp Is GetType(String) Then
            Dim sb As New Text.StringBuilder
            Dim i As Integer = 0
            Do While i < vstrText.Length
                ' A backslash at the very end has nothing to escape and is kept as it is.
                If vstrText(i) = "\"c AndAlso i + 1 < vstrText.Length Then
                    Select Case vstrText(i + 1)
                        Case "r"c : sb.Append(vbCr)
                        Case "n"c : sb.Append(vbLf)
                        Case Else : sb.Append(vstrText(i + 1))
                    End Select
                    i += 2
                Else
                    sb.Append(vstrText(i))
                    i += 1
                End If
            Loop
            Return sb.ToString()
        End If
        If vtyp Is GetType(Date) Then Return Date.Parse(vstrText, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind)
        If vtyp.IsEnum Then Return [Enum].ToObject(vtyp, Long.Parse(vstrText, Globalization.CultureInfo.InvariantCulture))
        Return Convert.ChangeType(vstrText, vtyp, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Writes every simple field and every array of simple values of vobj. Returns False (and
    ''' reports) when the file cannot be written.
    ''' </summary>
    Friend Shared Function Save(ByVal vobj As Object, ByVal vstrPathFile As String) As Boolean
        Try
            Dim sb As New Text.StringBuilder
            For Each fld As Reflection.FieldInfo In Fields(vobj)
                ' Constants and ReadOnly fields are skipped here and in Load, so the two stay in
                ' step.
                If fld.IsLiteral OrElse fld.IsInitOnly Then Continue For
                Dim typ As Type = fld.FieldType
                If IsSimple(typ) Then
                    sb.Append(fld.Name).Append("=").Append(ToText(fld.GetValue(vobj))).Append(vbCrLf)
                ElseIf typ.IsArray AndAlso IsSimple(typ.GetElementType()) Then
                    Dim arr As Array = CType(fld.GetValue(vobj), Array)
                    ' An array that is Nothing writes no lines; Load cannot fill it either, since
                    ' it sets elements of an existing array.
                    If arr Is Nothing Then Continue For
                    For i As Integer = 0 To arr.Length - 1
                        ' Example: a field mintW holding {4, 7} gives the lines "mintW(0)=4" and
                        ' "mintW(1)=7".
                        sb.Append(fld.Name).Append("(").Append(i.ToString(Globalization.CultureInfo.InvariantCulture)).Append(")=").Append(ToText(arr.GetValue(i))).Append(vbCrLf)
                    Next
                End If
            Next
            Dim strDir As String = IO.Path.GetDirectoryName(vstrPathFile)
            ' GetDirectoryName gives "" for a bare file name, in which case no directory is
            ' created.
            If strDir <> "" AndAlso Not IO.Directory.Exists(strDir) Then IO.Directory.CreateDirectory(strDir)
            ' UTF-8 here matches the encoding Load reads with.
            IO.File.WriteAllText(vstrPathFile, sb.ToString(), Text.Encoding.UTF8)
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, vstrPathFile, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the values written by Save. A missing file leaves every field as it is and returns
    ''' False; unknown keys and unreadable values are skipped.
    ''' </summary>
    Friend Shared Function Load(ByVal vobj As Object, ByVal vstrPathFile As String) As Boolean
        ' A missing file is not an error: nothing is reported and the defaults stay.
        If Not IO.File.Exists(vstrPathFile) Then Return False
        Try
            Dim dicField As New Dictionary(Of String, Reflection.FieldInfo)
            For Each fld As Reflection.FieldInfo In Fields(vobj)
                If Not (fld.IsLiteral OrElse fld.IsInitOnly) Then dicField(fld.Name) = fld
            Next
            For Each strLine As String In IO.File.ReadAllLines(vstrPathFile, Text.Encoding.UTF8)
                Dim intEq As Integer = strLine.IndexOf("="c)
                ' Lines without "=" or with an empty key are skipped. Only the first "=" splits
                ' the line, so a value may itself contain "=".
                If intEq <= 0 Then Continue For
                Dim strKey As String = strLine.Substring(0, intEq)
                Dim strValue As String = strLine.Substring(intEq + 1)
                Dim intIndex As Integer = -1
                Dim intBr As Integer = strKey.IndexOf("("c)
                ' "mintW(1)" becomes key "mintW" with index 1; a line with an index that does not
                ' parse is skipped.
                If intBr > 0 AndAlso strKey.EndsWith(")") Then
                    If Not Integer.TryParse(strKey.Substring(intBr + 1, strKey.Length - intBr - 2), intIndex) Then Continue For
                    strKey = strKey.Substring(0, intBr)
                End If
                Dim fld As Reflection.FieldInfo = Nothing
                If Not dicField.TryGetValue(strKey, fld) Then Continue For
                Try
                    ' A key without an index only sets a simple field, and an indexed key only
                    ' sets an array element.
                    If intIndex < 0 Then
                        If IsSimple(fld.FieldType) Then fld.SetValue(vobj, FromText(strValue, fld.FieldType))
                    ElseIf fld.FieldType.IsArray Then
                        Dim arr As Array = CType(fld.GetValue(vobj), Array)
                        ' The array keeps the length the constructor gave it; indices beyond it
                        ' are dropped.
                        If arr IsNot Nothing AndAlso intIndex < arr.Length Then
                            arr.SetValue(FromText(strValue, fld.FieldType.GetElementType()), intIndex)
                        End If
                    End If
                Catch excValue As Exception
                    ' An unreadable value keeps its default.
                End Try
            Next
            ' True even when some lines were skipped; False only when the file as a whole could
            ' not be read.
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, vstrPathFile, "")
            Return False
        End Try
    End Function
End Class
