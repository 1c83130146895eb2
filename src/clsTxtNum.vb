''' <summary>
''' A number in a TextBox (or an UpDown control) kept within its range: Up/Down change it by a
''' step, PageUp/PageDown by a big step, Validating writes back a valid value.
''' </summary>
Friend Class clsTxtNum

    Private ReadOnly mctl As Control
    Private ReadOnly mblnInteger As Boolean
    Private ReadOnly mblnSelectAll As Boolean
    Private ReadOnly mblnWrap As Boolean
    Friend msngMinValue As Single
    Friend msngMaxValue As Single
    Private ReadOnly msngStep As Single
    Private ReadOnly msngBigStep As Single
    Private ReadOnly msngDefault As Single
    Private ReadOnly mstrPrefix As String
    Private ReadOnly mstrSuffix As String
    Private ReadOnly mblnAllowEmpty As Boolean
    Private ReadOnly mintDecimals As Integer
    Private ReadOnly mblnThousands As Boolean
    Private msngValue As Single

    ''' <summary>
    ''' vctl shows the number; vblnInteger keeps it whole, vblnSelectAll selects the text after a
    ''' step, vblnWrap steps past one end to the other. Without vblnAllowEmpty an empty text becomes the
    ''' default. vintDecimals (-1: as needed) and vblnThousands format the text.
    ''' </summary>
    Friend Sub New(ByVal vctl As Control, ByVal vblnInteger As Boolean, ByVal vblnSelectAll As Boolean, ByVal vblnWrap As Boolean, _
                   ByVal vsngMin As Single, ByVal vsngMax As Single, ByVal vsngStep As Single, ByVal vsngBigStep As Single, _
                   ByVal vsngDefault As Single, ByVal vstrPrefix As String, ByVal vstrSuffix As String, ByVal vblnAllowEmpty As Boolean, _
                   ByVal vintDecimals As Integer, ByVal vblnThousands As Boolean)
        mctl = vctl
        mblnInteger = vblnInteger
        mblnSelectAll = vblnSelectAll
        mblnWrap = vblnWrap
        msngMinValue = vsngMin
        msngMaxValue = vsngMax
        msngStep = vsngStep
        msngBigStep = vsngBigStep
        msngDefault = vsngDefault
        mstrPrefix = If(vstrPrefix, "")
        mstrSuffix = If(vstrSuffix, "")
        mblnAllowEmpty = vblnAllowEmpty
        mintDecimals = vintDecimals
        mblnThousands = vblnThousands
        If TypeOf mctl Is NumericUpDown Then
            With CType(mctl, NumericUpDown)
                .Minimum = CDec(Math.Min(vsngMin, vsngMax))
                .Maximum = CDec(Math.Max(vsngMin, vsngMax))
            End With
        End If
        FromSng(vsngDefault, True)
    End Sub

    Private Function Limit(ByVal vsngValue As Single) As Single
        If mblnInteger Then vsngValue = CSng(Math.Round(vsngValue))
        Return Math.Min(Math.Max(vsngValue, msngMinValue), msngMaxValue)
    End Function

    Private Function Format(ByVal vsngValue As Single) As String
        Dim strFormat As String = If(mblnThousands, "#,##0", "0")
        If Not mblnInteger Then
            If mintDecimals > 0 Then
                strFormat &= "." & New String("0"c, mintDecimals)
            ElseIf mintDecimals < 0 Then
                strFormat &= ".####"
            End If
        End If
        Return mstrPrefix & vsngValue.ToString(strFormat) & mstrSuffix
    End Function

    ' The number in the control's text; False if there is none.
    Private Function ParseText(ByRef rsngValue As Single) As Boolean
        Dim strText As String = mctl.Text.Trim()
        If mstrPrefix.Trim() <> "" AndAlso strText.StartsWith(mstrPrefix.Trim()) Then strText = strText.Substring(mstrPrefix.Trim().Length)
        If mstrSuffix.Trim() <> "" AndAlso strText.EndsWith(mstrSuffix.Trim()) Then strText = strText.Substring(0, strText.Length - mstrSuffix.Trim().Length)
        strText = strText.Trim().Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "")
        Dim dbl As Double
        If Double.TryParse(strText, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, dbl) Then
            rsngValue = CSng(dbl)
            Return True
        End If
        Return False
    End Function

    ''' <summary>Shows a value, brought into the range; with vblnSetText the text is rewritten.</summary>
    Friend Sub FromSng(ByVal vsngValue As Single, Optional ByVal vblnSetText As Boolean = True)
        msngValue = Limit(vsngValue)
        If vblnSetText Then
            If TypeOf mctl Is NumericUpDown Then
                CType(mctl, NumericUpDown).Value = CDec(msngValue)
            Else
                mctl.Text = Format(msngValue)
            End If
        End If
    End Sub

    Friend Sub FromInt(ByVal vintValue As Integer, Optional ByVal vblnSetText As Boolean = True)
        FromSng(vintValue, vblnSetText)
    End Sub

    ''' <summary>The value of the text within the range (the last valid one if the text holds none).</summary>
    Friend Function ToSng() As Single
        Dim sng As Single
        If ParseText(sng) Then Return Limit(sng)
        Return msngValue
    End Function

    Friend Function ToInt() As Integer
        Return CInt(Math.Round(ToSng()))
    End Function

    Friend Function ToSho() As Short
        Return CShort(Math.Max(Math.Min(ToInt(), Short.MaxValue), Short.MinValue))
    End Function

    ''' <summary>Writes back a valid value when the control is left.</summary>
    Friend Sub Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim sng As Single
        If ParseText(sng) Then
            FromSng(sng, True)
        ElseIf mblnAllowEmpty And mctl.Text.Trim() = "" Then
            ' An empty text may stay.
        Else
            FromSng(If(mctl.Text.Trim() = "", msngDefault, msngValue), True)
        End If
    End Sub

    ''' <summary>Steps the value by Up/Down (step) or PageUp/PageDown (big step); True if it changed.</summary>
    Friend Function KeyDownChange(ByVal sender As Object, ByVal e As KeyEventArgs) As Boolean
        Dim sngDelta As Single
        Select Case e.KeyCode
            Case Keys.Up : sngDelta = msngStep
            Case Keys.Down : sngDelta = -msngStep
            Case Keys.PageUp : sngDelta = msngBigStep
            Case Keys.PageDown : sngDelta = -msngBigStep
        End Select
        If sngDelta = 0 Then Return False
        e.Handled = True
        Dim sngOld As Single = ToSng()
        Dim sngNew As Single = sngOld + sngDelta
        If mblnWrap Then
            If sngNew > msngMaxValue Then sngNew = msngMinValue
            If sngNew < msngMinValue Then sngNew = msngMaxValue
        End If
        FromSng(sngNew, True)
        If mblnSelectAll AndAlso TypeOf mctl Is TextBox Then CType(mctl, TextBox).SelectAll()
        Return msngValue <> sngOld
    End Function

    ''' <summary>The key handler without result.</summary>
    Friend Sub KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        KeyDownChange(sender, e)
    End Sub

End Class
