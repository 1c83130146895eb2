Imports System.Reflection

''' <summary>
''' The games: connect and multiple choice (frmConnect), memo (frmMemo), crossword and word
''' search (frmCrossword with clsCrossField). Each test builds a small vocabulary file in memory and
''' the unit's entries (gAbfs), and starts the form as the frame does.
''' </summary>
<Collection("Program")>
Public Class GamesTests

    ''' <summary>
    ''' Four word pairs; SetUpUnit reads row intI - 1, so at most four entries can be asked for.
    ''' </summary>
    Private Shared ReadOnly mstrWords(,) As String = {{"Haus", "house"}, {"Maus", "mouse"}, {"Baum", "tree"}, {"Sonne", "sun"}}

    ' ---------- helpers ----------

    Private Shared Sub SetUpUnit(ByVal veintTT As genuTT, ByVal vintN As Integer)
        ' A new root for each call keeps user data apart between tests; then come new globals, a
        ' login and a shown main window, as a test of the frame would set them up.
        clsUser.mstrPathRoot = IO.Path.Combine(IO.Path.GetTempPath(), "vt_games_" & Guid.NewGuid().ToString("N"))
        CreateGlobals()
        gUser.Login("Test", "t")
        gfrmFrame = New frmFrame
        gfrmFrame.Show()
        Application.DoEvents()
        ' The vocabulary and the unit are emptied before they are filled, so vintN = 0 leaves both
        ' empty.
        gVF.Clear()
        gAbfs.Clear()
        For intI As Integer = 1 To vintN
            Dim row As DataRow = gVF.mdtabVoc.NewRow()
            ' Plain words, not entry markup, go into L1 and L2.
            row("Nr") = intI
            row("L1") = mstrWords(intI - 1, 0)
            row("L2") = mstrWords(intI - 1, 1)
            gVF.mdtabVoc.Rows.Add(row)
            ' One unit entry per row, all with the same settings; mintVocID ties the entry to the
            ' row's Nr.
            Dim abf As New clsAbf
            abf.mintVocID = intI
            abf.meintCont = clsAbf.menuCont.Translation
            abf.meintBlock = clsAbf.menuBlock.Wrd
            abf.meintDirec = clsAbf.menuDirec.Lang2ToLang1
            abf.mstrQVocMx = "3"
            abf.mstrAVocMx = "3"
            gAbfs.Add(abf)
        Next
        ' The notify flags start a new unit instead of continuing one, with a fresh clsSys;
        ' automatic saving and breaks are switched off.
        gUnitOpt.meintTrainType = veintTT
        gNotify.Train_mblnStartUnit = True
        gNotify.Train_mblnContinueUnit = False
        gNotify.Train_mLearnSys = New clsSys
        gOptionsOpt.mblnAutoSaveUnit = False
        gOptionsOpt.mblnBreakOn = False
    End Sub

    Private Shared Function Field(ByVal vobj As Object, ByVal vstrName As String) As Object
        ' GetField looks at the object's own runtime type, so a private field declared on a base
        ' class is not found.
        Return vobj.GetType().GetField(vstrName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(vobj)
    End Function

    Private Shared Function Invoke(ByVal vobj As Object, ByVal vstrName As String, ByVal ParamArray vArgs() As Object) As Object
        ' The overload is chosen from the runtime types of the arguments: a Nothing argument
        ' throws here, and an Integer argument does not match a Short parameter.
        Dim types As Type() = vArgs.Select(Function(a) a.GetType()).ToArray()
        Return vobj.GetType().GetMethod(vstrName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, types, Nothing).Invoke(vobj, vArgs)
    End Function

    Private Shared Function NewWords(ByVal ParamArray vstrWords() As String) As clsCrossAbfs
        Dim cabfs As New clsCrossAbfs
        ' The word array counts from 1; each word gets its text, its length and, in mintIAbf, its
        ' position in the list.
        cabfs.ReDimCAbf(vstrWords.Length)
        cabfs.mintNCAbf = vstrWords.Length
        For intI As Integer = 1 To vstrWords.Length
            cabfs.mCAbf(intI).mstrText = vstrWords(intI - 1)
            cabfs.mCAbf(intI).mintLen = vstrWords(intI - 1).Length
            cabfs.mCAbf(intI).mintIAbf = intI
        Next
        Return cabfs
    End Function

    Private Shared Function ReadWord(ByVal vField As clsCrossField, ByVal vCAbf As clsCrossAbf) As String
        Dim intX, intY As Integer
        Dim str As String = ""
        ' Reads mintLen cells from the word's first cell along its direction and joins them into
        ' one text.
        vCAbf.GetFirstPos(intX, intY)
        For intK As Integer = 1 To vCAbf.mintLen
            str &= vField(intX, intY)
            vCAbf.GetNextPos(intX, intY)
        Next
        Return str
    End Function

    ' ---------- crossword and word search ----------

    <Fact>
    Public Sub Crossword_PlacesEveryWordSoThatCrossingLettersAgree()
        Dim cabfs As clsCrossAbfs = NewWords("HAUS", "MAUS", "BAUM", "SONNE", "TISCH")
        Dim fld As New clsCrossField
        ' Create returns how many words it could not place, so 0 means all five are in the grid.
        Dim intLeftOut As Integer = fld.Create(cabfs, genuTT.Cross)

        Assert.Equal(0, intLeftOut)
        Dim dicCells As New Dictionary(Of String, Integer)
        For intI As Integer = 1 To 5
            Dim cabf As clsCrossAbf = cabfs.mCAbf(intI)
            ' Every word reads from the grid, so a shared cell holds the letter of both words
            Assert.Equal(cabf.mstrText, ReadWord(fld, cabf))
            Dim intX, intY As Integer
            ' The cell before each word, its speaker position, holds the block character.
            cabf.GetSpeakerPos(intX, intY)
            Assert.Equal(clsCrossField.FieldCharBlock, fld(intX, intY))
            cabf.GetFirstPos(intX, intY)
            For intK As Integer = 1 To cabf.mintLen
                ' Counts, for each cell, how many words pass through it.
                Dim strKey As String = intX & "," & intY
                dicCells(strKey) = If(dicCells.ContainsKey(strKey), dicCells(strKey), 0) + 1
                cabf.GetNextPos(intX, intY)
            Next
        Next
        ' At least one cell is used by two words; since every word reads back correctly, the
        ' crossing letters agree.
        Assert.Contains(dicCells.Values, Function(n) n > 1)
    End Sub

    <Fact>
    Public Sub Crossword_TypingSolves_RevealFills_EvaluationCountsRightAndWrong()
        ' Three entries in a crossword unit.
        SetUpUnit(genuTT.Cross, 3)
        Dim frm As New frmCrossword
        ' The puzzle is built before the form is shown, and the form's private grid, words and
        ' state are then read through Field.
        Assert.True(frm.CreatePuzzle())
        frm.Show()
        Application.DoEvents()
        Dim cabfs As clsCrossAbfs = CType(Field(frm, "mCAbfs"), clsCrossAbfs)
        Dim fld As clsCrossField = CType(Field(frm, "mField"), clsCrossField)
        Dim state As clsCrossState = CType(Field(frm, "mState"), clsCrossState)
        ' The unit's words follow the first mintToEnter words of the list; the check shows that
        ' exactly three come after them.
        Dim intFirst As Integer = gNotify.Crossword_mintToEnter + 1
        Assert.Equal(3, cabfs.mintNCAbf - gNotify.Crossword_mintToEnter)

        ' Typing the letters of the first word from its first cell
        Dim typed As clsCrossAbf = cabfs.mCAbf(intFirst)
        ' The cursor is put on the word's first cell with the word's direction, then each letter
        ' goes through the form's KeyPress handler as typed input.
        state.SetCur(typed.mintPosX, typed.mintPosY)
        state.meintCurDirec = typed.meintDirec
        state.SetDiff(typed.mintDx, typed.mintDy)
        For Each chrI As Char In typed.mstrText
            frm.frmCrossword_KeyPress(frm, New KeyPressEventArgs(chrI))
        Next
        Assert.True(typed.WordIsCorrect(fld, genuTT.Cross))

        ' Revealing the second word fills it, and counts as help
        Dim revealed As clsCrossAbf = cabfs.mCAbf(intFirst + 1)
        ' intFirst + 1 is an Integer, so SolveWord is found with an Integer parameter.
        Invoke(frm, "SolveWord", intFirst + 1)
        Assert.True(revealed.WordIsCorrect(fld, genuTT.Cross))
        ' Revealing counts as one miss for that word.
        Assert.Equal(1, revealed.mintMis)

        ' A wrong letter in the third word (unless it is already complete through crossings)
        Dim wrong As clsCrossAbf = cabfs.mCAbf(intFirst + 2)
        ' Crossings with the two solved words may already complete the third word; then no wrong
        ' letter is written and two words count as learned instead of one.
        Dim blnThirdRight As Boolean = wrong.WordIsCorrect(fld, genuTT.Cross)
        ' A '#' in the first cell makes the third word wrong.
        If Not blnThirdRight Then fld.FieldText(wrong.mintPosX, wrong.mintPosY) = "#"c
        Invoke(frm, "EvaluateCrossword")
        ' Three words were asked; the typed word's entry reaches box 4, while the revealed one
        ' stays in box 0 with a mistake value of 100.
        Assert.Equal(3, gUnitOpt.mintAsked)
        Assert.Equal(If(blnThirdRight, 2, 1), gUnitOpt.mintLearned)
        Assert.Equal(4, gAbfs.mAbf(typed.mintIAbf).mintBox)
        Assert.Equal(0, gAbfs.mAbf(revealed.mintIAbf).mintBox)
        Assert.Equal(100, gAbfs.mAbf(revealed.mintIAbf).mintMis)
    End Sub

    <Fact>
    Public Sub WordSearch_FindsAWordAlongItsTrackFromEitherEnd_NotElsewhere()
        Dim cabfs As clsCrossAbfs = NewWords("HAUS", "MAUS", "BAUM")
        Dim fld As New clsCrossField
        ' The two diagonal directions are allowed before Create places the words.
        fld.mblnDirec(clsCrossAbf.menuDirec.RightDown) = True
        fld.mblnDirec(clsCrossAbf.menuDirec.RightUp) = True
        Assert.Equal(0, fld.Create(cabfs, genuTT.Search))

        Dim cabf As clsCrossAbf = cabfs.mCAbf(1)
        Dim intLastX, intLastY As Integer
        cabf.GetLastPos(intLastX, intLastY)
        ' Marked from its last letter back to its first
        cabf.SetCPos(intLastX, intLastY, -cabf.mintDx, -cabf.mintDy, cabf.mintLen)
        Assert.True(cabf.WordIsCorrect(fld, genuTT.Search))
        Assert.True(cabf.PosEquals(intLastX, intLastY, -cabf.mintDx, -cabf.mintDy, cabf.mintLen))
        ' A track one letter too short
        cabf.SetCPos(cabf.mintPosX, cabf.mintPosY, cabf.mintDx, cabf.mintDy, cabf.mintLen - 1)
        Assert.False(cabf.WordIsCorrect(fld, genuTT.Search))
    End Sub

    ' ---------- memo ----------

    Private Shared Function CardsOf(ByVal frm As frmMemo, ByVal vintAbf As Integer) As List(Of Integer)
        Dim lst As New List(Of Integer)
        ' Each pair has two cards with the same entry number; the card indices come back in
        ' ascending order.
        For intI As Integer = 1 To frm.mCards.mintXYCards
            If frm.mCards.mCard(intI).mintAbfNum = vintAbf Then lst.Add(intI)
        Next
        Return lst
    End Function

    <Fact>
    Public Sub Memo_PairScores_MismatchPassesTurn_GameEndsWhenAllPairsFound()
        ' Two entries give two pairs.
        SetUpUnit(genuTT.None, 2)
        Dim frm As New frmMemo
        frm.Show()
        Application.DoEvents()
        Assert.Equal(2, frm.mCards.mintNPairs)
        ' A second player joins
        frm.PlayerVisible(1, True)
        frm.mPlayer.mstrPlayerName(1) = "$Gast"

        ' Two cards of different pairs: turned back, the turn passes
        Invoke(frm, "TurnCard", CardsOf(frm, 1)(0))
        Invoke(frm, "TurnCard", CardsOf(frm, 2)(0))
        Invoke(frm, "NextPlayer")
        Assert.Equal(clsMemoCard.menuState.Normal, frm.mCards.mCard(CardsOf(frm, 1)(0)).meintState)
        Assert.Equal(CShort(1), frm.mPlayer.mshoCurPlayer)

        ' Player 1 finds pair 1: it leaves the board and scores, and player 1 goes on
        Invoke(frm, "TurnCard", CardsOf(frm, 1)(0))
        Invoke(frm, "TurnCard", CardsOf(frm, 1)(1))
        Assert.Equal(1, frm.mCards.mintNPairs)
        Assert.Equal("1", frm.lblFound(1).Text)
        Assert.True(CInt(frm.lblPoints(1).Text) > 0)
        ' After a match, NextPlayer keeps the same player.
        Invoke(frm, "NextPlayer")
        Assert.Equal(CShort(1), frm.mPlayer.mshoCurPlayer)
        Assert.Equal(clsMemoCard.menuState.Invisible, frm.mCards.mCard(CardsOf(frm, 1)(0)).meintState)

        ' The last pair ends the game
        Invoke(frm, "TurnCard", CardsOf(frm, 2)(0))
        Invoke(frm, "TurnCard", CardsOf(frm, 2)(1))
        Assert.Equal(0, frm.mCards.mintNPairs)
        Assert.Equal(Ty("Spielende§02358§"), frm.lblPairs.Text)
    End Sub

    <Fact>
    Public Sub Memo_ChosenPictures_ShowOnTheCardBacks()
        SetUpUnit(genuTT.None, 2)
        ' Three green pictures in the memo picture folder
        Dim strDir As String = IO.Path.Combine(clsUser.mstrPathRoot, "Memo")
        IO.Directory.CreateDirectory(strDir)
        For intI As Integer = 1 To 3
            Using bmp As New Bitmap(20, 30)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.Lime)
                End Using
                bmp.Save(IO.Path.Combine(strDir, "Bild" & intI & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        ' The private picture collection of gPicColls is replaced by one read from this folder, so
        ' the memo dialog lists these three pictures.
        GetType(clsPicColls).GetField("mPicCollMemRead", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(gPicColls, New clsPicColls.clsPicColl(strDir))
        Dim frm As New frmMemo
        frm.Show()
        Application.DoEvents()

        ' Karten > Bilder: pictures 1 and 2 for the questions, 3 for the answers, OK
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frmI As frmMemoImages = Vokabeltrainer.My.MyProject.Forms.frmMemoImages
                                 If Not frmI.Visible OrElse frmI.lstQ.Items.Count < 3 Then Exit Sub
                                 tmr.Stop()
                                 frmI.lstQ.SetItemChecked(0, True)
                                 frmI.lstQ.SetItemChecked(1, True)
                                 frmI.lstA.SetItemChecked(2, True)
                                 frmI.cmdOK.PerformClick()
                             End Sub
        tmr.Start()
        frm.mmuCardsWmf_Click(frm.mmuCardsWmf, EventArgs.Empty)
        tmr.Dispose()

        Dim card As clsMemoCard = frm.mCards.mCard(1)
        ' The board is drawn into a bitmap; the centre pixel of card 1's picture area must be
        ' lime.
        Using bmp As New Bitmap(frm.picCard.Width, frm.picCard.Height)
            frm.picCard.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Assert.Equal(Color.Lime.ToArgb(), bmp.GetPixel(card.mintPLeft + card.mintPWidth \ 2, card.mintPTop + card.mintPHeight \ 2).ToArgb())
        End Using
        ' Clears the default form instance so that a later test gets a new picture dialog.
        Vokabeltrainer.My.MyProject.Forms.frmMemoImages = Nothing
    End Sub

    ' ---------- connect, multiple choice, exam ----------

    Private Shared Function StartConnect(ByVal veintTT As genuTT, ByVal vshoLearnMode As Short) As frmConnect
        ' Four entries, two screens: scoring the first screen leaves entries to ask
        SetUpUnit(veintTT, 4)
        ' Learn mode 1 is run as an exam.
        gUnitOpt.mshoLearnMode = vshoLearnMode
        gUnitOpt.mblnExamRunning = (vshoLearnMode = 1)
        ' Multiple choice: one question, which is right, and two answers, one of them wrong;
        ' connect: two right questions and two answers per screen, so four entries fill two
        ' screens.
        If veintTT = genuTT.MChoice Then
            gUnitOpt.mshoNConQu = 1 : gUnitOpt.mshoNConQuR = 1 : gUnitOpt.mshoNConQuW = 0
            gUnitOpt.mshoNConAn = 2 : gUnitOpt.mshoNConAnW = 1
        Else
            gUnitOpt.mshoNConQu = 2 : gUnitOpt.mshoNConQuR = 2 : gUnitOpt.mshoNConQuW = 0
            gUnitOpt.mshoNConAn = 2 : gUnitOpt.mshoNConAnW = 0
        End If
        ' The picture count is questions plus answers.
        gUnitOpt.mshoNConPic = gUnitOpt.mshoNConQu + gUnitOpt.mshoNConAn
        Dim frm As New frmConnect
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub Link(ByVal frm As frmConnect, ByVal vblnRight As Boolean)
        ' Arrays are reference types, so writing into these arrays changes the form's own links.
        Dim shoLink() As Short = CType(Field(frm, "mshoLinkLR"), Short())
        Dim shoCorrect() As Short = CType(Field(frm, "mshoCorrectLink"), Short())
        Dim shoN As Short = CShort(Field(frm, "mshoThisConQu"))
        ' A wrong link rotates the answers: with two questions, 1 gets the answer of 2 and 2 gets
        ' that of 1; with one question, 1 Mod 1 + 1 = 1 gives back the right answer.
        For shoI As Integer = 1 To shoN
            ' A wrong link joins each question to the answer of the next one
            shoLink(shoI) = If(vblnRight, shoCorrect(shoI), shoCorrect(shoI Mod shoN + 1))
        Next
    End Sub

    Private Shared Sub Solve(ByVal frm As frmConnect)
        Invoke(frm, "cmdSolve_Click", frm.cmdSolve, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Connect_RightLinksGradeRight_WrongLinksGradeWrong()
        ' Learn mode 0, not an exam.
        Dim frm As frmConnect = StartConnect(genuTT.Connect, 0)
        Link(frm, True)
        ' Two checks with right links leave no mistakes on any of the four entries and give
        ' points.
        Solve(frm)
        Solve(frm)
        Assert.Equal(0, Enumerable.Range(1, 4).Sum(Function(i) gAbfs.mAbf(i).mintMis))
        Assert.True(gUnitOpt.mintPoints > 0)

        frm = StartConnect(genuTT.Connect, 0)
        Link(frm, False)
        Solve(frm)  ' first check: wrong links may be tried again
        ' After the first check with wrong links, mshoSolved is 1.
        Assert.Equal(CShort(1), CShort(Field(frm, "mshoSolved")))
        Solve(frm)
        Solve(frm)
        ' Only the first screen's links were set wrong, and after the further checks exactly two
        ' entries carry mistakes.
        Assert.Equal(2, Enumerable.Range(1, 4).Count(Function(i) gAbfs.mAbf(i).mintMis > 0))
    End Sub

    <Fact>
    Public Sub MChoice_PickIsChecked()
        Dim frm As frmConnect = StartConnect(genuTT.MChoice, 0)
        Link(frm, True)
        Solve(frm)
        ' A right pick highlights cmdRight.
        Assert.Equal(gColors(clsColors.menuType.SystemControlCmdHighlight), frm.cmdRight.BackColor)

        frm = StartConnect(genuTT.MChoice, 0)
        Dim shoLink() As Short = CType(Field(frm, "mshoLinkLR"), Short())
        ' A link of -1 makes the pick wrong, since the rotation in Link cannot do so with one
        ' question; cmdWrong is then highlighted.
        shoLink(1) = -1
        Solve(frm)
        Assert.Equal(gColors(clsColors.menuType.SystemControlCmdHighlight), frm.cmdWrong.BackColor)
    End Sub

    <Fact>
    Public Sub ConnectExam_GivesEachScreenItsMark_AndEvaluatesTheTriedEntries()
        Dim frm As frmConnect = StartConnect(genuTT.Connect, 1)
        ' Four entries at two per screen make two screens.
        Assert.Equal(2, frm.ConnScrCount())
        Link(frm, True)
        ' With every link right, the stored mark of screen 1 is 100; untried screen 2 keeps 0.
        Invoke(frm, "PreserveScreen")
        Assert.Equal(CShort(100), frm.ConnScrMark(1))
        Assert.Equal(CShort(0), frm.ConnScrMark(2))

        ' Evaluated, then back: the entries of the tried screen are evaluated into the results
        Dim tmr As Timer = TrainingTests.DialogCloser()
        Invoke(frm, "ToDoExam", True)
        frm.mmuCancel_Click(Nothing, EventArgs.Empty)
        tmr.Stop()
        Assert.True(gNotify.Evaluate_mblnEvaluationMade)
        ' Entry 1 stood on the tried screen and gets value 100; entry 3 ends with 0 lessons.
        Assert.Equal(CByte(100), gResults.bytValue(1))
        Assert.Equal(CShort(0), gResults.shoUnits(3))
    End Sub

    <Fact>
    Public Sub View_ClickOnTheBoard_KeepsTheUnitInFrontOfTheSelection()
        ' The unit is left empty; the real entries come from a four-entry file made by MakeVF and
        ' opened through the frame.
        SetUpUnit(genuTT.View, 0)
        Assert.True(gfrmFrame.OpenVF(FrameSelectionTests.MakeVF(clsUser.mstrPathRoot, 4)))
        gfrmFrame.FilterFrame().cmdSelAll.PerformClick()
        gfrmFrame.StartTask(clsTaskFrame.menuType.View)
        Application.DoEvents()
        ' Single throws unless exactly one connect window is an MDI child.
        Dim frm As frmConnect = gfrmFrame.MdiChildren.OfType(Of frmConnect)().Single()
        ' A left click on the board where the hidden answers stand
        Dim msg As Message = Message.Create(frm.Handle, &H201, New IntPtr(1), New IntPtr((300 << 16) Or 900))
        ' WndProc is protected, so it is called through reflection on Form.
        GetType(Form).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {msg})
        Application.DoEvents()
        ' The view window stays the active MDI child after the click.
        Assert.Same(frm, gfrmFrame.ActiveMdiChild)
    End Sub

End Class
