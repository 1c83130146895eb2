''' <summary>
''' The styles of a vocabulary file: "[sty x]" in an entry switches to the style whose shortcut
''' is x. Style 0 is the standard style. Stored in the file's table "_Sty".
''' </summary>
Friend Class clsSty

    ''' <summary>
    ''' Index of msngParaFact: the kind of pane whose paragraph spacing is meant.
    ''' </summary>
    Friend Enum menuPara
        Edit = 1
        Trn = 2
        Con = 3
        Cross = 4
    End Enum

    ''' <summary>
    ''' One style: font, size, attributes, writing direction, shortcut and name.
    ''' </summary>
    Friend Class clsStyle
        Friend mstrStyleName As String = ""
        Friend mstrShortcut As String = ""
        Friend mstrName As String = "Arial"
        Friend msngSize As Single = 12
        Friend mblnBold As Boolean = False
        Friend mblnItalic As Boolean = False
        Friend mblnUnderline As Boolean = False
        Friend mcolFore As Color = Color.Black
        Friend mintCharSet As Integer = 1
        Friend mblnBackwards As Boolean = False

        Friend Sub New()
        End Sub

        Friend Sub New(ByVal vstrStyleName As String, ByVal vstrShortcut As String, ByVal vstrFont As String, ByVal vsngSize As Single, ByVal vblnBold As Boolean, ByVal vblnItalic As Boolean)
            mstrStyleName = vstrStyleName
            mstrShortcut = vstrShortcut
            mstrName = vstrFont
            msngSize = vsngSize
            mblnBold = vblnBold
            mblnItalic = vblnItalic
        End Sub

        Friend Function Clone() As clsStyle
            Return CType(MemberwiseClone(), clsStyle)
        End Function
    End Class

    Friend Const mstrTABLE As String = "_Sty"

    Friend mSty() As clsStyle
    Friend mintNSty As Integer
    ' Number of styles offered in the style menus.
    Friend mintStyAdd1 As Integer
    ' Paragraph spacing (in line heights) per pane kind, indexed by menuPara.
    Friend msngParaFact(4) As Single
    ' True if any style writes from right to left.
    Friend mblnBackwardsExists As Boolean

    ''' <summary>
    ''' The standard styles of a new vocabulary file.
    ''' </summary>
    Friend Sub New()
        ReDim mSty(2)
        mSty(0) = New clsStyle(Ty("Standard"), "s", "Arial", 12, False, False)
        mSty(1) = New clsStyle(Ty("Hervorgehoben"), "h", "Arial", 12, True, False)
        mSty(2) = New clsStyle(Ty("Lautschrift"), "l", "Lucida Sans Unicode", 12, False, False)
        mintNSty = 3
        mintStyAdd1 = mintNSty
        For i As Integer = 0 To 4
            msngParaFact(i) = 0.5!
        Next
        CalcBackwardsExists()
    End Sub

    Friend Function Clone() As clsSty
        Dim stys As New clsSty
        ReDim stys.mSty(MaxInt(mintNSty - 1, 0))
        For i As Integer = 0 To mintNSty - 1
            stys.mSty(i) = mSty(i).Clone()
        Next
        stys.mintNSty = mintNSty
        stys.mintStyAdd1 = mintStyAdd1
        stys.msngParaFact = CType(msngParaFact.Clone(), Single())
        stys.CalcBackwardsExists()
        Return stys
    End Function

    Friend Sub CalcBackwardsExists()
        mblnBackwardsExists = False
        For i As Integer = 0 To mintNSty - 1
            If mSty(i).mblnBackwards Then mblnBackwardsExists = True
        Next
    End Sub

    Friend Function IsValidStyInd(ByVal vintInd As Integer) As Boolean
        Return vintInd >= 0 And vintInd < mintNSty
    End Function

    ''' <summary>
    ''' The index itself if a style has it, else the standard style 0.
    ''' </summary>
    Friend Function ValidStyInd(ByVal vintInd As Integer) As Integer
        If IsValidStyInd(vintInd) Then Return vintInd
        Return 0
    End Function

    ''' <summary>
    ''' The index of the style with this shortcut, else the standard style 0.
    ''' </summary>
    Friend Function ValidStyInd(ByVal vchrShortcut As Char) As Integer
        For i As Integer = 0 To mintNSty - 1
            If mSty(i).mstrShortcut = CStr(vchrShortcut) Then Return i
        Next
        Return 0
    End Function

    Friend Function ValidStyInd(ByVal vstrShortcut As String) As Integer
        If String.IsNullOrEmpty(vstrShortcut) Then Return 0
        Return ValidStyInd(vstrShortcut.Chars(0))
    End Function

    ''' <summary>
    ''' A language's main style: the index if valid, else the standard style.
    ''' </summary>
    Friend Function ValidStyMainInd(ByVal vintInd As Integer) As Integer
        Return ValidStyInd(vintInd)
    End Function

    ''' <summary>
    ''' Removes the "[sty x]" tags (with vblnRemoveTags every other "[...]" tag too) and returns
    ''' in rstrStyle, char by char, the shortcut of the style of each remaining character.
    ''' Example: "[sty h]ab[sty s]c" gives "abc" and "hhs".
    ''' </summary>
    Friend Function TextWithoutStyle(ByVal vstrText As String, ByVal vblnRemoveTags As Boolean, ByRef rstrStyle As String) As String
        Dim sbText As New Text.StringBuilder
        Dim sbStyle As New Text.StringBuilder
        Dim chrSty As Char = If(mintNSty > 0 AndAlso mSty(0).mstrShortcut <> "", mSty(0).mstrShortcut.Chars(0), " "c)
        Dim i As Integer = 0
        If vstrText Is Nothing Then vstrText = ""
        Do While i < vstrText.Length
            If vstrText.Chars(i) = "["c Then
                Dim intEnd As Integer = vstrText.IndexOf("]"c, i)
                If intEnd > i Then
                    Dim strTag As String = vstrText.Substring(i, intEnd - i + 1)
                    If strTag.StartsWith("[sty ") Then
                        If strTag.Length > 6 Then chrSty = strTag.Chars(5)
                        i = intEnd + 1
                        Continue Do
                    ElseIf vblnRemoveTags Then
                        i = intEnd + 1
                        Continue Do
                    End If
                End If
            End If
            sbText.Append(vstrText.Chars(i))
            sbStyle.Append(chrSty)
            i += 1
        Loop
        rstrStyle = sbStyle.ToString()
        Return sbText.ToString()
    End Function

    ''' <summary>
    ''' Writes the styles into the table "_Sty" of the set (replacing it).
    ''' </summary>
    Friend Sub ToDataSet(ByVal vdset As DataSet)
        If vdset.Tables.Contains(mstrTABLE) Then vdset.Tables.Remove(mstrTABLE)
        Dim tab As New DataTable(mstrTABLE)
        tab.Columns.Add("StyleName", GetType(String))
        tab.Columns.Add("Shortcut", GetType(String))
        tab.Columns.Add("Font", GetType(String))
        tab.Columns.Add("Size", GetType(Single))
        tab.Columns.Add("Bold", GetType(Boolean))
        tab.Columns.Add("Italic", GetType(Boolean))
        tab.Columns.Add("Underline", GetType(Boolean))
        tab.Columns.Add("Color", GetType(Integer))
        tab.Columns.Add("CharSet", GetType(Integer))
        tab.Columns.Add("Backwards", GetType(Boolean))
        For i As Integer = 0 To mintNSty - 1
            With mSty(i)
                tab.Rows.Add(.mstrStyleName, .mstrShortcut, .mstrName, .msngSize, .mblnBold, .mblnItalic, .mblnUnderline, .mcolFore.ToArgb(), .mintCharSet, .mblnBackwards)
            End With
        Next
        vdset.Tables.Add(tab)
    End Sub

    ''' <summary>
    ''' Reads the styles from the table "_Sty"; without the table (or rows) the standard styles stay.
    ''' </summary>
    Friend Sub FromDataSet(ByVal vdset As DataSet)
        If Not vdset.Tables.Contains(mstrTABLE) Then Exit Sub
        Dim tab As DataTable = vdset.Tables(mstrTABLE)
        If tab.Rows.Count = 0 Then Exit Sub
        ReDim mSty(tab.Rows.Count - 1)
        For i As Integer = 0 To tab.Rows.Count - 1
            Dim row As DataRow = tab.Rows(i)
            mSty(i) = New clsStyle(ObjStr(row("StyleName"), "", ""), ObjStr(row("Shortcut"), "", ""), ObjStr(row("Font"), "Arial", "Arial"), _
                                   ObjSng(row("Size"), 12, 12), ObjBln(row("Bold")), ObjBln(row("Italic")))
            With mSty(i)
                .mblnUnderline = ObjBln(row("Underline"))
                .mcolFore = Color.FromArgb(ObjInt(row("Color"), Color.Black.ToArgb(), Color.Black.ToArgb()))
                .mintCharSet = ObjInt(row("CharSet"), 1, 1)
                .mblnBackwards = ObjBln(row("Backwards"))
            End With
        Next
        mintNSty = tab.Rows.Count
        mintStyAdd1 = mintNSty
        CalcBackwardsExists()
    End Sub

    Private Shared Function ObjBln(ByVal vobj As Object) As Boolean
        If vobj Is Nothing OrElse IsDBNull(vobj) Then Return False
        Return CBool(vobj)
    End Function
End Class
