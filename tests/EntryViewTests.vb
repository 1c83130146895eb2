''' <summary>
''' The entry model and the view engine: an entry's text through clsVEntry and clsRTF, laid out
''' and drawn by clsVP, a gap checked by clsSpelling, and a number box kept in range by clsTxtNum.
''' </summary>
Public Class EntryViewTests

    Private Const mstrENTRY As String = "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin][sty s]das [sty h]Haus[/lin]" & vbCrLf & _
        "  [lin.f][sep], [/sep][sty s]die [gap]Häuser[/gap][add][rig][sep], [/sep]Häuschen[/rig][/add][med][aud]haus.wav[/aud][/med][/lin]" & vbCrLf & _
        " [/wrd]" & vbCrLf & " [phr]" & vbCrLf & "  [lin][sty s]Das Haus ist [H61]alt[H63].[/lin]" & vbCrLf & " [/phr]" & vbCrLf & "[/ent]"

    Public Sub New()
        CreateGlobals()
    End Sub

    Private Shared Function NewVP(ByVal vstrText As String, ByVal vintLang As Integer) As clsVP
        Dim vp As New clsVP
        vp.Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, Nothing, gUser, clsPicStyle.menuType.Training)
        vp.VEntry = New clsVEntry(vintLang, vstrText, True, True, True, True, gVF, -1, False, "")
        vp.FillIns = New clsFillIns
        Return vp
    End Function

    <Fact>
    Public Sub Entry_WithTwoLinesGapAndStyle_RoundTripsThroughRtf()
        Dim objEntry As New clsVEntry(1, mstrENTRY, True, True, True, True, gVF, -1, False, "")
        Assert.Equal(3, objEntry.mintNVLin)
        Assert.Equal(2, objEntry.mintNWrd)
        Assert.Equal(clsVLin.menuType.Form, objEntry.mVLin(1).Type)
        Assert.Equal(", ", objEntry.mVLin(1).mstrSep)
        Assert.Equal("Häuschen", objEntry.mVLin(1).mVAdds.mType(clsVAdds.menuType.Rig).mElem(0).mstrText)
        Assert.True(objEntry.mVLin(1).mVMeds.HasAud)
        Assert.True(objEntry.mVLin(2).IsPhr)
        ' An entry of one word line: the line belongs to the word block.
        Assert.True(New clsVEntry(2, "[ent][wrd][lin]bear[/lin][/wrd][/ent]", False, False, False, False, Nothing, -1, False, "").mVLin(0).IsWrd)

        ' Each line goes into a RichTextBox and back; styles come back from the colours, the gap
        ' from its marks.
        Dim objRTF As New clsRTF
        Using rtf As New RichTextBox
            For i As Integer = 0 To objEntry.mintNVLin - 1
                Dim strBefore As String = objEntry.mVLin(i).mstrText
                objRTF.FromVocFormat(strBefore, gVF.PreStyOfLang(1, True), True, False, gVF.Stys)
                objRTF.ToControl(rtf, -1, 0, "", gVF.Stys, gVF.MainCS(1), gColors, False)
                objRTF.FromControl(rtf, gVF.Stys)
                Assert.Equal(strBefore, objRTF.ToVocFormat(gVF.Stys, True))
            Next
            ' "Haus" is shown bold, in the colour of style "h".
            objRTF.FromVocFormat(objEntry.mVLin(0).mstrText, "", False, False, gVF.Stys)
            objRTF.ToControl(rtf, -1, 0, "", gVF.Stys, 1, gColors, False)
            Assert.Equal("das Haus", rtf.Text)
            rtf.Select(5, 1)
            Assert.Equal(1, clsRTF.StyOfCol(rtf.SelectionColor))
            Assert.True(rtf.SelectionFont.Bold)
        End Using

        ' The stored text is read back to the same lines.
        Dim objAgain As New clsVEntry(1, objEntry.ToStringVT3(False), True, True, True, True, gVF, -1, False, "")
        Assert.Equal(objEntry.ToStringVT3(False), objAgain.ToStringVT3(False))
        Assert.Equal("Das Haus ist [alt].", clsRTF.PlainText(objAgain.mVLin(2).mstrText))
    End Sub

    <Fact>
    Public Sub VP_LaysOutTwoSidedEntryWithGap_AndReportsTheGapsPlace()
        Dim vpQU As clsVP = NewVP(mstrENTRY, 1)
        Dim vpAN As clsVP = NewVP("[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]the house[/lin]" & vbCrLf & "  [lin][sep], [/sep]the houses[/lin]" & vbCrLf & _
                                  " [/wrd]" & vbCrLf & " [phr]" & vbCrLf & "  [lin]The house is old.[/lin]" & vbCrLf & " [/phr]" & vbCrLf & "[/ent]", 2)
        Dim fmt As New clsVPComposeFormat
        fmt.Clear()
        fmt.SetLinMainForTrain(vpQU.VEntry, "11", "1")
        fmt.SetLinAddForTrain()
        fmt.SetLinMediaForTrain(False, False, True)
        fmt.SetMedStyle(True, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
        fmt.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
        vpQU.Compose(genuCT.QU, fmt, clsVP.menuGapWizard.CreateFillIns, 0, clsAbf.menuCont.FormOrGap, False)
        fmt.SetGapStyle(False, True, clsVP.menuGapCont.Empty, clsVP.menuGapStyle.Block, "", "")
        vpAN.Compose(genuCT.Irrelevant, fmt, clsVP.menuGapWizard.DontUse, 0, clsAbf.menuCont.Translation, False)

        ' The gap became the fill-in, with the right answer of its line.
        Assert.Equal(1, vpQU.FillIns.Count)
        Assert.Equal("Häuser", clsRTF.PlainText(vpQU.FillIns.FillIn(1).mstrSolve))
        Assert.Equal("Häuschen", vpQU.FillIns.FillIn(1).mstrAlternatives)
        Assert.Equal(2, vpQU.FillIns.FillIn(1).mintIVLinIndexPlus1)
        Assert.Equal(2, vpQU.mPrePrin(vpQU.mintNPrePrin).mintPar)

        Using bmp As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(bmp)
            vpQU.Layout(g, genuCT.QU, 380, 280, 0, 0, 0, -2, 2, False, 0.5, True, False, gColors, 1, 1)
            vpAN.Layout(g, genuCT.AN, 380, 280, 0, 0, 0, -2, 2, False, 0.5, True, False, gColors, 1, 1)
            Assert.Equal(1, vpQU.mintNPrinGap)
            Assert.Equal(0, vpAN.mintNPrinGap)
            Dim gap As clsPrinGap = vpQU.mPrinGap(1)
            Assert.Equal(1, gap.mintFillIn)
            ' The form line goes on in the paragraph of the word: the gap stands behind "das Haus, die".
            Assert.True(gap.mintXPosMark > 0)
            Assert.True(gap.Contains((gap.mintXPosMark + gap.mintXEndMark) \ 2, (gap.mintYPos + gap.mintYEnd) \ 2))
            Assert.Equal(vpQU.mintScaleAdd, vpQU.FillIns.FillIn(1).mintScaleAddOfCT(genuCT.QU))
            Assert.False(vpQU.mblnUseVsb)

            ' The sentence lines of both panes are put on one height.
            clsVP.AdjustPhrYPos(vpQU, vpAN)
            Dim intYQU As Integer = vpQU.mPrin(vpQU.mintNPrin).mintY
            Dim intYAN As Integer = vpAN.mPrin(vpAN.mintNPrin).mintY
            Assert.Equal(intYQU, intYAN)

            ' The gap is drawn as a block where Layout placed it.
            vpQU.Paint(genuCT.QU, False, g, Nothing, 0, 0, 0, 0, 1, 300, False, "", "", False, False, False, True, True, 1, Color.White, Nothing, -1)
            Dim colGap As Color = bmp.GetPixel(gap.mintXEndMark - 4, gap.mintYEnd - 3)
            Assert.NotEqual(Color.White.ToArgb(), colGap.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub FilledGap_IsCheckedRightAndWrong_WithSpellingMarks()
        Dim fi As New clsFillIn
        fi.mstrSolve = "[sty s]Häuser"
        fi.mstrAlternatives = "Häuschen"
        Dim objSpelling As New clsSpelling

        Assert.Equal(100.0F, objSpelling.Check("[sty s]Häuser", Nothing, fi, "Deutsch", 1, gVF.Stys, gOptionsOpt))
        Assert.Equal("      ", fi.mstrSpChMark)
        ' The other right answer counts as right.
        Assert.Equal(100.0F, objSpelling.Check("Häuschen", Nothing, fi, "Deutsch", 1, gVF.Stys, gOptionsOpt))

        ' One wrong letter: 5 of 6 right, the second letter marked.
        Dim sngPerc As Single = objSpelling.Check("Heuser", Nothing, fi, "Deutsch", 1, gVF.Stys, gOptionsOpt)
        Assert.Equal(CSng(100 * 5 / 6), sngPerc, 3)
        Assert.Equal(" x    ", fi.mstrSpChMark)
        ' A missing letter marks the place where it is missing; blanks around the answer stay unmarked.
        objSpelling.Check(" Huser", Nothing, fi, "Deutsch", 1, gVF.Stys, gOptionsOpt)
        Assert.Equal("  x   ", fi.mstrSpChMark)
        ' No answer fails.
        Assert.True(objSpelling.Check("[sty s] ", Nothing, fi, "Deutsch", 1, gVF.Stys, gOptionsOpt) < 0)
        Assert.Equal("", fi.mstrSpChMark)
    End Sub

    <Fact>
    Public Sub TxtNum_KeepsItsRange()
        Using txt As New TextBox
            Dim objNum As New clsTxtNum(txt, True, True, False, 1, 9, 1, 3, 4, "", "", False, -1, False)
            Assert.Equal("4", txt.Text)

            txt.Text = "12"
            objNum.Validating(txt, New System.ComponentModel.CancelEventArgs())
            Assert.Equal("9", txt.Text)
            Assert.Equal(CShort(9), objNum.ToSho)

            ' Up at the top changes nothing; Down and PageDown step, not below the minimum.
            Assert.False(objNum.KeyDownChange(txt, New KeyEventArgs(Keys.Up)))
            Assert.True(objNum.KeyDownChange(txt, New KeyEventArgs(Keys.Down)))
            Assert.Equal(8, objNum.ToInt)
            objNum.FromInt(2, True)
            objNum.KeyDown(txt, New KeyEventArgs(Keys.PageDown))
            Assert.Equal("1", txt.Text)

            ' A text without a number goes back to the last valid value.
            txt.Text = "abc"
            objNum.Validating(txt, New System.ComponentModel.CancelEventArgs())
            Assert.Equal("1", txt.Text)

            ' A raised minimum holds on the next check.
            objNum.msngMinValue = 2
            objNum.Validating(txt, New System.ComponentModel.CancelEventArgs())
            Assert.Equal(2, objNum.ToInt)
        End Using
    End Sub

    <Fact>
    Public Sub Matrices_HideLinesAndKeepSolvedGaps_AndTranslationTakesShownLines()
        Dim vp As clsVP = NewVP(mstrENTRY, 1)
        Dim fmt As New clsVPComposeFormat
        fmt.Clear()
        ' Word line 2 is solved ("2"), the sentence hidden ("0").
        fmt.SetLinMainForTrain(vp.VEntry, "12", "0")
        fmt.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
        vp.Compose(genuCT.QU, fmt, clsVP.menuGapWizard.CreateFillIns, 1, clsAbf.menuCont.FormOrGap, False)
        Assert.Equal(0, vp.FillIns.Count)
        For p As Integer = 1 To vp.mintNPrePrin
            Assert.False(vp.mPrePrin(p).mVLin IsNot Nothing AndAlso vp.mPrePrin(p).mVLin.IsPhr)
        Next
        ' The hidden sentence is offered by its symbol.
        Assert.Equal(clsVP.menuCont.SymbolPhr, vp.mPrePrin(vp.mintNPrePrin).meintCont)

        ' A missing character shows a word line and hides a sentence line.
        Assert.Equal("110", vp.VEntry.TransMatrix("1", ""))
        vp.FillInForTranslation(1, "110", gVF, 0, 0, Nothing, "", Nothing, "")
        Dim fi As clsFillIn = vp.FillIns.FillIn(1)
        Assert.Equal(clsFillIn.menuType.Translation, fi.meintType)
        Assert.Equal("das Haus; die Häuser", clsRTF.PlainText(fi.mstrSolve))
    End Sub

    <Fact>
    Public Sub Search_FindsTextInLinesAndAdditions_WithItsPlace()
        Dim vp As clsVP = NewVP(mstrENTRY, 1)
        Dim args As New clsSearchArgs
        args.mstrText = "häus"
        args.mblnLang(1) = True
        args.mblnAdd = True
        vp.Compose(genuCT.Irrelevant, args.ComposeFormat(), clsVP.menuGapWizard.DontUse, 0, clsAbf.menuCont.Translation, False)

        ' Without case, "Häuser" in the gap of line 2 comes first: position 5 of "die Häuser".
        Dim res As clsSearchResult = args.FindMatch(vp.mintNPrePrin, vp.mPrePrin, 0)
        Assert.Same(vp.VEntry.mVLin(1), res.mVLin)
        Assert.Equal(5, res.mintSelStart)
        Assert.Equal(4, res.mintSelLength)
        ' Going on finds the addition; then nothing more.
        res = args.FindMatch(vp.mintNPrePrin, vp.mPrePrin, res.mintSearchPosID + 1)
        Assert.Equal("Häuschen", res.mVAddElem.mstrText)
        Assert.Null(args.FindMatch(vp.mintNPrePrin, vp.mPrePrin, res.mintSearchPosID + 1))

        ' With case and whole words only, nothing matches.
        args.mblnCase = True
        Assert.Null(args.FindMatch(vp.mintNPrePrin, vp.mPrePrin, 0))
        args.mblnCase = False
        args.mblnFullWord = True
        Assert.Null(args.FindMatch(vp.mintNPrePrin, vp.mPrePrin, 0))

        ' A new parse of the entry gets the same elements.
        args.mblnFullWord = False
        res = args.FindMatch(vp.mintNPrePrin, vp.mPrePrin, 0)
        Dim objNew As New clsVEntry(1, mstrENTRY, False, False, False, False, Nothing, -1, False, "")
        res.SetRefsToNewVEntry(objNew)
        Assert.Same(objNew.mVLin(1), res.mVLin)
    End Sub

End Class
