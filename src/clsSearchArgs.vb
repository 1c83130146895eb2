''' <summary>What the editor searches for (frmDBEdit's search controls) and the search in a composed entry.</summary>
Friend Class clsSearchArgs

    Friend mstrText As String = ""
    Friend mblnCase As Boolean
    Friend mblnFullWord As Boolean
    ''' <summary>
    ''' Index 0 is never set by GetFromFrm or read by SearchInLang; indices 1 and 2 stand for the
    ''' two languages.
    ''' </summary>
    Friend mblnLang(2) As Boolean
    Friend mblnWrd As Boolean = True
    Friend mblnPhr As Boolean = True
    Friend mblnAdd As Boolean
    Friend mblnMed As Boolean
    Friend mblnTab As Boolean          ' separators are searched too
    Friend mintSty As Integer = -1     ' only text in this style; -1 any
    Friend mblnUp As Boolean

    ''' <summary>
    ''' A position ID is piece number times this factor plus the 1-based position in the piece:
    ''' piece 3, position 12 gives 300012. IDs keep the order of the matches only while each piece's
    ''' text is shorter than 100000 characters.
    ''' </summary>
    Private Const mintPOS_FAC As Integer = 100000

    ''' <summary>
    ''' Copies the search controls of the form. A style box with nothing selected gives -2, which
    ''' FindMatch also treats as any style.
    ''' </summary>
    Friend Sub GetFromFrm(ByVal frm As frmDBEdit)
        With frm
            mstrText = .txtSearch.Text
            mblnCase = .chkSearchCase.Checked
            mblnFullWord = .chkSearchFullWord.Checked
            mblnLang(1) = .chkSearchLang_1.Checked
            mblnLang(2) = .chkSearchLang_2.Checked
            mblnWrd = .chkSearchWrd.Checked
            mblnPhr = .chkSearchPhr.Checked
            mblnAdd = .chkSearchAdd.Checked
            mblnMed = .chkSearchMed.Checked
            mblnTab = .chkSearchTab.Checked
            ' Item 0 of the style box is "any style".
            mintSty = .cboSearchFont.SelectedIndex - 1
            ' The direction box holds "up" and "down".
            mblnUp = .cboSearchDirec.SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Only parts 1 and 2 can be searched; 0 or any other value gives False.
    ''' </summary>
    Friend Function SearchInLang(ByVal vintPart As Integer) As Boolean
        If vintPart < 1 Or vintPart > 2 Then Return False
        Return mblnLang(vintPart)
    End Function

    Friend ReadOnly Property SearchUp() As Boolean
        Get
            Return mblnUp
        End Get
    End Property

    ''' <summary>The settings as one text, to tell whether a search goes on with the same arguments.</summary>
    Friend Function Key() As String
        ' NUL keeps neighbouring values from running together. mblnUp is left out, so a change of
        ' direction alone does not make clsSearchResultPos.IsOutdated report a new search.
        Return String.Join(ControlChars.NullChar, New String() {mstrText, mblnCase.ToString(), mblnFullWord.ToString(), mblnLang(1).ToString(), _
            mblnLang(2).ToString(), mblnWrd.ToString(), mblnPhr.ToString(), mblnAdd.ToString(), mblnMed.ToString(), mblnTab.ToString(), mintSty.ToString()})
    End Function

    ''' <summary>The compose format of the parts to search: the chosen lines, additions and media (file names).</summary>
    Friend Function ComposeFormat() As clsVPComposeFormat
        Dim fmt As New clsVPComposeFormat
        fmt.Clear()
        fmt.mLinMain.SetValues(False, "", "", "")
        ' Word lines and phrase lines take part according to mblnWrd and mblnPhr, with the
        ' existing separators and the count range 1 to Integer.MaxValue.
        fmt.mLinMain.AddType(False, False, mblnWrd, clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, Integer.MaxValue)
        fmt.mLinMain.AddType(True, False, mblnPhr, clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, Integer.MaxValue)
        If mblnAdd Then fmt.SetLinAddForEdit(True, True, True, True)
        If mblnMed Then fmt.SetLinMediaForEdit(True, True)
        ' Media is shown as file names when mblnMed is set, so those names can be found as MedText
        ' pieces.
        fmt.SetMedStyle(mblnMed, False, clsVP.menuMedStyle.File, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
        fmt.SetGapStyle(False, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.NoMark, "", "")
        Return fmt
    End Function

    ''' <summary>
    ''' The first match in the composed pieces at or after position vintStartPosID (see
    ''' clsSearchResult.mintSearchPosID), or Nothing.
    ''' </summary>
    Friend Function FindMatch(ByVal vintNPrePrin As Integer, ByVal vPrePrin() As clsPrePrin, ByVal vintStartPosID As Integer) As clsSearchResult
        ' An empty search text never matches, whatever the start position.
        If mstrText = "" Then Return Nothing
        ' Binary compares exactly; Text ignores case.
        Dim eintCompare As CompareMethod = If(mblnCase, CompareMethod.Binary, CompareMethod.Text)
        ' Pieces are 1-based; vPrePrin(0) is not read.
        For p As Integer = 1 To vintNPrePrin
            Dim pp As clsPrePrin = vPrePrin(p)
            If pp.meintCont = clsVP.menuCont.TextSep And Not mblnTab Then Continue For
            ' Apart from separators allowed above, only Text and MedText pieces are searched.
            If pp.meintCont <> clsVP.menuCont.Text And pp.meintCont <> clsVP.menuCont.TextSep And pp.meintCont <> clsVP.menuCont.MedText Then Continue For
            If mintSty >= 0 And pp.mintISty <> mintSty Then Continue For
            Dim intPos As Integer = InStr(1, pp.mstrText, mstrText, eintCompare)
            Do While intPos > 0
                Dim intPosID As Integer = p * mintPOS_FAC + intPos
                ' Matches before the start are passed over: with start 300013, a match at 300012
                ' is skipped. This lets a caller go on after the last match by passing its ID plus
                ' one.
                If intPosID >= vintStartPosID AndAlso (Not mblnFullWord OrElse IsWholeWord(pp.mstrText, intPos, Len(mstrText))) Then
                    ' Converts to a position in the element's text: a piece starting at element
                    ' position 5 with a match at 3 gives 7.
                    Return New clsSearchResult(pp, intPosID, pp.mintPosInElem + intPos - 1, Len(mstrText))
                End If
                ' Starting one after the last hit also finds overlapping matches: "aa" in "aaa" is
                ' found at 1 and 2.
                intPos = InStr(intPos + 1, pp.mstrText, mstrText, eintCompare)
            Loop
        Next
        ' The search only runs forward; mblnUp is not read here.
        Return Nothing
    End Function

    ''' <summary>
    ''' vintPos is 1-based, so the character before the match is at index vintPos - 2. For "cat" at
    ''' 3 in "a cat." the space before and the dot after make it a whole word. Only letters and
    ''' digits count as word characters.
    ''' </summary>
    Private Shared Function IsWholeWord(ByVal vstrText As String, ByVal vintPos As Integer, ByVal vintLen As Integer) As Boolean
        Dim blnStart As Boolean = vintPos = 1 OrElse Not Char.IsLetterOrDigit(vstrText.Chars(vintPos - 2))
        Dim blnEnd As Boolean = vintPos + vintLen > vstrText.Length OrElse Not Char.IsLetterOrDigit(vstrText.Chars(vintPos + vintLen - 1))
        Return blnStart And blnEnd
    End Function

End Class
