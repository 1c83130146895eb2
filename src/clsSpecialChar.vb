''' <summary>
''' The special-character bar: the special characters of both languages of the file
''' (gVF.mstrSpecialChar), one cell each, to be clicked or typed with F1..F12 (Shift: the next
''' twelve).
''' </summary>
Friend Class clsSpecialChar

    ''' <summary>A control to turn a voc-format character into RTF for pasting.</summary>
    Friend Shared mrtfTemp As New RichTextBox

    Private mstrChars As String = ""
    Private mstrLangs As String = ""     ' "1" or "2" per character
    Private mStys As clsSty
    Private mintMainSty(2) As Integer
    Private mintPendingKey As Keys = Keys.None

    Friend Sub Initialize(ByVal pic As PictureBox, ByVal vVF As clsVF)
        Clear()
        For intLang As Integer = 1 To 2
            For Each chr As Char In If(vVF.mstrSpecialChar(intLang), "")
                If InStr(mstrChars, chr) = 0 And Not Char.IsWhiteSpace(chr) Then
                    mstrChars &= chr
                    mstrLangs &= CStr(intLang)
                End If
            Next
            mintMainSty(intLang) = vVF.mintMainSty(intLang)
        Next
        mStys = vVF.Stys
        pic.Invalidate()
    End Sub

    Friend Sub Clear()
        mstrChars = ""
        mstrLangs = ""
        mintPendingKey = Keys.None
    End Sub

    Friend ReadOnly Property Empty() As Boolean
        Get
            Return mstrChars = ""
        End Get
    End Property

    Private Shared Function CellWidth(ByVal pic As PictureBox) As Integer
        Return Math.Max(pic.ClientSize.Height, 12)
    End Function

    ''' <summary>The width that the bar needs to show all characters of the file.</summary>
    Friend Function RequiredWidth(ByVal pic As PictureBox, ByVal vVF As clsVF) As Integer
        Dim strAll As String = ""
        For intLang As Integer = 1 To 2
            For Each chr As Char In If(vVF.mstrSpecialChar(intLang), "")
                If InStr(strAll, chr) = 0 And Not Char.IsWhiteSpace(chr) Then strAll &= chr
            Next
        Next
        Return strAll.Length * CellWidth(pic)
    End Function

    Friend Sub Paint(ByVal g As Graphics, ByVal pic As PictureBox, ByVal vStys As clsSty)
        g.Clear(pic.BackColor)
        Dim intW As Integer = CellWidth(pic)
        Using penCell As New Pen(SystemColors.ControlDark), brText As New SolidBrush(SystemColors.ControlText)
            For i As Integer = 0 To mstrChars.Length - 1
                Dim intLang As Integer = CInt(mstrLangs.Substring(i, 1))
                Using fnt As Font = clsRTF.FontOfSty(If(vStys, mStys), mintMainSty(intLang), 0, -1, 0)
                    Dim rect As New Rectangle(i * intW, 0, intW - 1, pic.ClientSize.Height - 1)
                    g.DrawRectangle(penCell, rect)
                    Dim sizChar As SizeF = g.MeasureString(mstrChars.Chars(i).ToString(), fnt)
                    g.DrawString(mstrChars.Chars(i).ToString(), fnt, brText, rect.X + (intW - sizChar.Width) / 2, rect.Y + (rect.Height - sizChar.Height) / 2)
                End Using
            Next
        End Using
    End Sub

    ''' <summary>The character of the cell clicked (Char.MinValue: none); rintLang gets its language.</summary>
    Friend Function CharOfMouseDown(ByVal pic As PictureBox, ByVal e As MouseEventArgs, ByRef rintLang As Integer) As Char
        Dim i As Integer = e.X \ CellWidth(pic)
        If e.X < 0 Or i >= mstrChars.Length Then Return Char.MinValue
        rintLang = CInt(mstrLangs.Substring(i, 1))
        Return mstrChars.Chars(i)
    End Function

    Private Function CharOfKey(ByVal veintKey As Keys) As Char
        Dim eintCode As Keys = veintKey And Keys.KeyCode
        If eintCode < Keys.F1 Or eintCode > Keys.F12 Then Return Char.MinValue
        Dim i As Integer = CInt(eintCode - Keys.F1) + If((veintKey And Keys.Shift) = Keys.Shift, 12, 0)
        If i >= mstrChars.Length Then Return Char.MinValue
        Return mstrChars.Chars(i)
    End Function

    ''' <summary>
    ''' The character of a function key. A key taken on KeyDown (vblnDown) is noted in
    ''' rintPendingKey so that its KeyUp (vblnUp) gives nothing more; a KeyUp without its KeyDown
    ''' gives the character.
    ''' </summary>
    Friend Function CharOfFuncKey(ByVal pic As PictureBox, ByVal e As KeyEventArgs, ByVal vblnDown As Boolean, Optional ByVal vblnUp As Boolean = False, _
                                  Optional ByRef rintPendingKey As Integer = 0) As Char
        If Empty Then Return Char.MinValue
        Dim chr As Char = CharOfKey(e.KeyData)
        If chr = Char.MinValue Then Return Char.MinValue
        If vblnDown Then
            rintPendingKey = CInt(e.KeyCode)
            mintPendingKey = e.KeyCode
            Return chr
        End If
        If vblnUp Then
            If rintPendingKey = CInt(e.KeyCode) Or mintPendingKey = e.KeyCode Then
                rintPendingKey = 0
                mintPendingKey = Keys.None
                Return Char.MinValue
            End If
            Return chr
        End If
        Return Char.MinValue
    End Function

End Class
