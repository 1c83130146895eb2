''' <summary>
''' Converts between a separator TextBox of the editor and the voc format of a separator (the
''' [sep] part of a line or addition, see clsVEntry). A paragraph mark [par] shows as "¶".
''' </summary>
Friend Class clsTXTSep

    Friend Const mchrPAR As Char = ChrW(&HB6)   ' ¶

    ''' <summary>The separator as shown in the TextBox.</summary>
    Friend mstrText As String = ""

    Friend Sub FromControl(ByVal txt As TextBox)
        mstrText = txt.Text
    End Sub

    Friend Sub ToControl(ByVal txt As TextBox)
        txt.Text = mstrText
    End Sub

    ''' <summary>Takes a separator in voc format.</summary>
    Friend Sub FromVocFormat(ByVal vstrSep As String)
        Dim sb As New System.Text.StringBuilder
        Dim intPos As Integer = 1
        vstrSep = If(vstrSep, "")
        Do While intPos <= Len(vstrSep)
            Dim strToken As String = clsRTF.NextToken(vstrSep, intPos)
            If strToken = "[par]" Then sb.Append(mchrPAR) Else sb.Append(clsRTF.CharOfToken(strToken))
        Loop
        mstrText = sb.ToString()
    End Sub

    ''' <summary>
    ''' The separator in voc format. Only the separator of a vocabulary line (vblnIsVok) may start
    ''' a paragraph; elsewhere "¶" is left out.
    ''' </summary>
    Friend Function ToVocFormat(ByVal vblnIsVok As Boolean) As String
        Dim sb As New System.Text.StringBuilder
        For Each chr As Char In mstrText
            If chr = mchrPAR Then
                If vblnIsVok Then sb.Append("[par]")
            ElseIf chr <> vbCr And chr <> vbLf Then
                sb.Append(clsRTF.VocOfChar(chr))
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Handles a key in a separator box: without a line (vblnNoLine) nothing may be typed; Enter
    ''' inserts the paragraph mark when vblnAllowPar.
    ''' </summary>
    Friend Sub TxtSepKeyPress(ByVal txt As TextBox, ByVal e As KeyPressEventArgs, ByVal vblnNoLine As Boolean, ByVal vblnAllowPar As Boolean)
        If vblnNoLine Then
            e.Handled = True
            Exit Sub
        End If
        If e.KeyChar = vbCr Or e.KeyChar = vbLf Then
            e.Handled = True
            If vblnAllowPar AndAlso InStr(txt.Text, mchrPAR) = 0 Then
                txt.SelectedText = mchrPAR
                mstrText = txt.Text
            End If
        End If
    End Sub

End Class
