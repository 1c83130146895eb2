Imports System.Globalization
Imports System.Threading

''' <summary>
''' The rules of the shared modules that all forms rest on: texts (Ty, Tx), the culture and
''' data conversions, paths and suffixes, clamping, the tags of entry texts, the closing of forms.
''' </summary>
Public Class ModulesTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the culture the thread had before the test. Dispose puts it back so the German culture
    ''' set here does not carry over into later tests on the same thread.
    ''' </summary>
    Private ReadOnly mCultureOld As CultureInfo

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test runs under de-DE with newly created
    ''' globals. The expected texts below, with a comma for decimals and a dot for thousands, rely
    ''' on this culture.
    ''' </summary>
    Public Sub New()
        mCultureOld = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        CreateGlobals()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = mCultureOld
    End Sub

    <Fact>
    Public Sub TyAndTx_TextBeforeMark_PlacesFilledOnce()
        ' Ty keeps the text before the mark enclosed in "§" signs. A text without a mark comes
        ' back unchanged, and Nothing gives the empty string.
        Assert.Equal("Sprache ~1", Ty("Sprache ~1§04952§"))
        Assert.Equal("ohne Marke", Ty("ohne Marke"))
        Assert.Equal("", Ty(Nothing))
        ' Only one argument is given, so ~1 becomes "3" while ~2 stays as it is, and the "x"
        ' appended after Ty is kept.
        Assert.Equal("Sprache 3 von ~2x", Tx(Ty("Sprache ~1 von ~2§00001§") & "x", "3"))
        ' An argument that holds a place is not filled again; ~10 is one place.
        Assert.Equal("a=~2 b=B j=J", Tx("a=~1 b=~2 j=~10", "~2", "B", "", "", "", "", "", "", "", "J"))
        ' A whole form: its captions, menus and tool tips lose their marks.
        Using frm As New Form, tip As New ToolTip
            Dim cmd As New Button With {.Text = "&Weiter§00202§"}
            Dim mnu As New MenuStrip
            Dim mmu As New ToolStripMenuItem("&Datei§00001§")
            mmu.DropDownItems.Add("Ö&ffnen§00002§")
            mnu.Items.Add(mmu)
            frm.Text = "Titel§00003§"
            frm.Controls.Add(cmd)
            frm.Controls.Add(mnu)
            frm.MainMenuStrip = mnu
            tip.SetToolTip(cmd, "Hilfe§00004§")
            ' After this single call, the caption, the button, a drop-down item nested under the
            ' menu and the tool tip have all lost their marks. The mnemonic "&" is kept in each of
            ' them.
            Ty(frm, tip, genuForm.Options, clsUserInterface.menuResolveMode.FirstTime)
            Assert.Equal("Titel", frm.Text)
            Assert.Equal("&Weiter", cmd.Text)
            Assert.Equal("Ö&ffnen", mmu.DropDownItems(0).Text)
            Assert.Equal("Hilfe", tip.GetToolTip(cmd))
        End Using
    End Sub

    <Fact>
    Public Sub CultureAndData_RoundTripAndDefaults()
        ' With True, CultStr groups thousands ("1.234" under de-DE). Without it, no separator is
        ' written.
        Assert.Equal("1.234", CultStr(1234, True))
        Assert.Equal("1234", CultStr(1234))
        Assert.Equal("12,5", CultStr(12.5!))
        Assert.Equal("0,1", CultStr(0.1!))
        ' 33.333 with 0 as the second argument comes out as "33", without decimals.
        Assert.Equal("33%", CultStr(33.333!, 0, True) & "%")
        Assert.Equal(12.5!, CultSng("12,5", 0))
        ' A text that does not parse returns the given default, here -1, instead of throwing.
        Assert.Equal(-1, CultInt("zwölf", -1))
        Assert.Equal(7.25, CultDbl(" 7,25 ", 0))
        Dim dtm As New Date(2024, 3, 9)
        ' A date written by CultStr(dtm, False) reads back as the same Date.
        Assert.Equal(dtm, CultDtm(CultStr(dtm, False)))
        Assert.Equal(DtmMinValue(), CultDtm("kein Datum"))
        ' Data texts are free of the culture.
        Assert.Equal("12.5", DataStr(12.5!))
        ' The Data functions ignore the thread culture: 12.5 is written with a dot even under
        ' de-DE.
        Assert.Equal(42, DataInt("42", 0))
        Assert.Equal(CShort(-3), DataSho("x", -3))
        Assert.Equal(dtm.Date, DtmOfDbl(DblOfDtm(dtm)))
        ' IntOfDtm counts whole days, so a time 23 hours later on the same day gives the same
        ' number.
        Assert.Equal(IntOfDtm(dtm), IntOfDtm(dtm.AddHours(23)))
        ' Cells: DBNull and wrong types give their defaults.
        Assert.Equal("leer", ObjStr(DBNull.Value, "leer", "falsch"))
        ' The second argument is the value for DBNull and the third is for unusable values, so
        ' "abc" gives 5, not 0.
        Assert.Equal(5, ObjInt("abc", 0, 5))
        Assert.Equal(DtmMinValue(), ObjDtm(DBNull.Value))
    End Sub

    <Fact>
    Public Sub PathsAndSuffixes()
        ' The expected paths are built from DirSep instead of a fixed backslash. A path already
        ' ending in "\" gets no second separator, and an empty path leaves only the file name.
        Dim strSep As String = DirSep()
        Assert.Equal("a" & strSep & "b.txt", PathAndFile("a", "b.txt"))
        Assert.Equal("a\b.txt", PathAndFile("a\", "b.txt"))
        Assert.Equal("b.txt", PathAndFile("", "b.txt"))
        ' PathOf keeps the trailing separator, and a bare file name gives "".
        Assert.Equal("C:\x\", PathOf("C:\x\y.vt3"))
        Assert.Equal("", PathOf("y.vt3"))
        Dim strPath As String = "dir"
        ' AddDirSep changes its ByRef argument in place.
        AddDirSep(strPath)
        Assert.Equal("dir" & strSep, strPath)
        ' The suffix is matched without regard to case by default. With True, ".tr3" does not
        ' match ".TR3", and the name stays unchanged.
        Assert.Equal("Liste", NoSuffix("Liste.TR3", ".tr3"))
        Assert.Equal("Liste.TR3", NoSuffix("Liste.TR3", ".tr3", True))
        Assert.Equal("Liste.trt", WithSuffix("Liste", ".trt"))
        Assert.Equal("Liste.TRT", WithSuffix("Liste.TRT", ".trt"))
        ' The dot in the folder "a.b" is not taken as a suffix. The Boolean decides whether the
        ' dot is returned.
        Assert.Equal("wav", SuffixOfFile("a.b\ton.wav", False))
        Assert.Equal(".wav", SuffixOfFile("ton.wav", True))
        Assert.Equal("", SuffixOfFile("a.b\ton", False))
        Assert.True(IsInvalidFileNameChar("\"c, True, True))
        Assert.False(IsInvalidFileNameChar(ChrW(8), True, True))
        Assert.False(IsInvalidFileNameChar("a"c, True, True))
    End Sub

    <Fact>
    Public Sub Clamping_HoldsWithinAndRounds()
        ' MinMaxInt clamps to the range 1 to 5 and rounds fractional input, so 2.6 becomes 3.
        Assert.Equal(5, MinMaxInt(7, 1, 5))
        Assert.Equal(1, MinMaxInt(-3, 1, 5))
        Assert.Equal(3, MinMaxInt(2.6, 1, 5))
        Assert.Equal(CShort(100), MinMaxSho(250.4, 0, 100))
        Assert.Equal(0.5!, MinMaxSng(0.1!, 0.5!, 5))
        Assert.Equal(60.0, MinMaxDbl(61, 0, 60))
        Assert.Equal(2, MinInt(2, 3))
        Assert.Equal(3, MaxInt(2, 3))
        ' 200 draws check that both bounds are inclusive.
        For intI As Integer = 1 To 200
            Dim int As Integer = RndInt(1, 3)
            Assert.InRange(int, 1, 3)
        Next
        ' When the lower bound is above the upper one, RndInt returns its first argument, 4.
        Assert.Equal(4, RndInt(4, 2))
    End Sub

    <Fact>
    Public Sub EntryTags_StrippedAndBracketsKept()
        Dim strLine As String = "[lin.f][sty b]Haus [gap]e[/gap][srt]x[/srt][med][aud]haus.wav[/aud][/med][/lin]"
        ' TagCont returns the text between the end of the first "[lin…]" tag, including its ".f"
        ' attribute, and "[/lin]", without the tags themselves.
        Assert.Equal("[sty b]Haus [gap]e[/gap][srt]x[/srt][med][aud]haus.wav[/aud][/med]", TagCont(1, strLine, "[lin", "[/lin]", False, ""))
        ' NoMedRefs and NoSort drop their tags together with the content inside them. NoGapRefs
        ' drops only its tags and keeps the gap text "e".
        Assert.Equal("Haus e", NoGapRefs(NoSort(NoMedRefs("Haus [gap]e[/gap][srt]x[/srt][med][aud]haus.wav[/aud][/med]"))))
        ' Position 20 lies after "[sty b]" and gives "b". Position 3 comes before any style tag,
        ' so the default "a" is returned.
        Assert.Equal("b", StyleAt(strLine, 20, "a"))
        Assert.Equal("a", StyleAt(strLine, 3, "a"))
        Dim str As String = "a[1]"
        ' ReplaceBr turns each literal bracket into a coded tag. RemoveTags then strips those
        ' codes, leaving "a1", and RemoveBr restores the brackets.
        ReplaceBr(str)
        Assert.Equal("a[H61]1[H63]", str)
        Assert.Equal("a1", RemoveTags(str, "[", "]"))
        RemoveBr(str)
        Assert.Equal("a[1]", str)
        ' "[sty y]" is overridden at once, so it is dropped. The repeated "[sty x]" is merged into
        ' one.
        Assert.Equal("[sty x]ab", StyleSimplify("[sty y][sty x]a[sty x]b"))
        Dim strRest As String = "1/2/"
        ' NextStr returns the part before the first "/" and removes that part and the separator
        ' from strRest.
        Assert.Equal("1", NextStr(strRest, "/"))
        Assert.Equal("2/", strRest)
        Dim strFound As String = ""
        ' The separators are split at "&". "; " at position 3 (1-based) comes before ", ", so it
        ' wins even though ", " is listed first.
        Assert.Equal(3, NextSd(1, "ab; c, d", ", &; ", False, strFound))
        Assert.Equal("; ", strFound)
        ' Counting from 1, position 6 lies between "(" and ")". In the second text, position 8 is
        ' the comma after ")".
        Assert.True(TagsEmbracePos("x (a, b) y", 6, "(", ")"))
        Assert.False(TagsEmbracePos("x (a) b, y", 8, "(", ")"))
    End Sub

    <Fact>
    Public Sub Forms_ClosedByProgramIsNoUsersClosing()
        Dim lstUser As New List(Of Boolean)
        Using frm As New Form
            ' Records the result of UserIsClosing for every FormClosing event raised on the form.
            AddHandler frm.FormClosing, Sub(sender As Object, e As FormClosingEventArgs) lstUser.Add(UserIsClosing(frm, e))
            frm.Show()
            ' FormClose raises exactly one closing, and UserIsClosing reads it as not the user's.
            ' The form ends up hidden.
            FormClose(frm)
            Assert.Equal(New Boolean() {False}, lstUser.ToArray)
            Assert.False(frm.Visible)
        End Using
        ' Controls: a list of "#" items and its selection; a name's index.
        Using cbo As New ComboBox
            ' "#" separates the items, and 1 selects the second one (zero-based).
            CboFill(cbo, "Aufwärts#Abwärts", 1)
            Assert.Equal(2, cbo.Items.Count)
            Assert.Equal(1, cbo.SelectedIndex)
            ' An index outside the list clears the selection (-1) instead of throwing.
            SetCbo(cbo, 5)
            Assert.Equal(-1, cbo.SelectedIndex)
        End Using
        Assert.Equal(CShort(3), IndexOfName("_cmdDirec_3"))
        ' Only the last "_n" is removed, and a name without an index comes back unchanged.
        Assert.Equal("rtfAdd_1", NameWithoutIndex("rtfAdd_1_2"))
        Assert.Equal("txtSearch", NameWithoutIndex("txtSearch"))
    End Sub

End Class
