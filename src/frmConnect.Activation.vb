' Sets up and starts a training page in one of three modes (View, Connect and Multiple Choice),
' reading and resetting shared unit options and notification flags. The constructor gathers
' designer controls into arrays and helper objects. Setup runs on the form's first activation
' only: it resets or keeps screens, counters and the learning state depending on whether a unit
' starts or continues, then asks the next item. The page-building helpers work on the mHalf and
' mVP arrays over slots 1 to 40, with question halves first and answer halves after
' mshoHalfAnOffset. Wrong answers come first from other choices in the right answers' fill-ins,
' then from random queries left in the mintAbfRan pool.
Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' CreateArraysAndObjects runs after InitializeComponent, so the six designer labels
        ' already exist when they are placed in lblImgInfoCapt; later loops index that array 0 to
        ' 5.
        CreateArraysAndObjects()
        lblImgInfoCapt(0) = _lblImgInfoCapt_0
        lblImgInfoCapt(1) = _lblImgInfoCapt_1
        lblImgInfoCapt(2) = _lblImgInfoCapt_2
        lblImgInfoCapt(3) = _lblImgInfoCapt_3
        lblImgInfoCapt(4) = _lblImgInfoCapt_4
        lblImgInfoCapt(5) = _lblImgInfoCapt_5


        'Add any initialization after the InitializeComponent() call.
        mblnInitializeDone = True
        ' The form becomes an MDI child of the global frame, and the frame is shown at once.
        MdiParent = gfrmFrame
        gfrmFrame.Show()

        mGraphData = New clsGraphData(gColors(clsColors.menuType.SystemControl))

        Dim intIHalf As Integer
        ' Slots 1 to 40 get fresh objects; the other loops in this file use the same 1 to 40
        ' range.
        For intIHalf = 1 To 40
            mVP(intIHalf) = New clsVP
            mHalf(intIHalf) = New clsHalf
        Next intIHalf
        mUnitStat = New clsUnitStat(f3dInfo)

        ' Collects the solve, right, wrong and learned button pairs, the record and replay
        ' buttons, and the four add-info and four add-sentence buttons under one record.
        With mControlBlock
            .panPanel = f3dControls
            .CmdSolve = cmdSolve
            .CmdSolve2 = cmdSolve2
            .cmdRight = cmdRight
            .cmdRight2 = cmdRight2
            .cmdWrong = cmdWrong
            .cmdWrong2 = cmdWrong2
            .cmdLearned = cmdLearned
            .cmdLearned2 = cmdLearned2
            .cmdRecord = cmdRecord
            .cmdReplay = cmdReplay
            .cmdAddInfo(0) = cmdAddInfo(0)
            .cmdAddInfo(1) = cmdAddInfo(1)
            .cmdAddInfo(2) = cmdAddInfo(2)
            .cmdAddInfo(3) = cmdAddInfo(3)
            .cmdAddSent(0) = cmdAddSent(0)
            .cmdAddSent(1) = cmdAddSent(1)
            .cmdAddSent(2) = cmdAddSent(2)
            .cmdAddSent(3) = cmdAddSent(3)
        End With
        mAbfForm = New clsAbfForm(picBox, f3dControls, f3dInfo, lblShpInfo, cmdExamEval)

        Dim shoI As Short
        ' Each of the six label rows (value, image caption, caption, horizontal and vertical line)
        ' is handed to the unit statistics object in index order 0 to 5.
        For shoI = 0 To 5
            mUnitStat.InitAddLabels(lblInfo(shoI), lblImgInfoCapt(shoI), lblInfoCapt(shoI), lblLinInfoHor(shoI), lblLinInfoVert(shoI))
        Next shoI
        mstrKEYS_NUM_LR = Ty("1234567890abcdefghijklmnopqrstuvwxyz§00178§")
        mstrKEYS_ALPHA_LEFT = Ty("abcdefghijklmnopqrst§00179§") 'Buchstaben von links
        mstrKEYS_ALPHA_RIGHT = Ty("1234567890uvwxyz-+*#§00180§")
        Ty(Me, ToolTip1, genuForm.Connect, clsUserInterface.menuResolveMode.FirstTime)
        gColors.NewColors(Me, genuForm.Connect, clsColors.menuResolveMode.FirstTime)

        Dim shoL As Short
        ' This runs after gColors.NewColors, so TrainStatLine is the last color applied to the
        ' line labels.
        For shoL = 0 To 5
            lblLinInfoHor(shoL).BackColor = gColors(clsColors.menuType.TrainStatLine)
            lblLinInfoVert(shoL).BackColor = gColors(clsColors.menuType.TrainStatLine)
        Next
        ' Only one text picture counts as loaded at the start; activation clears pictures 1 to
        ' mshoNPicLoaded.
        mshoNPicLoaded = 1
        picText(1).Cursor = System.Windows.Forms.Cursors.Default
        mstrContText = Ty("&OK§00181§")
        mstrSolveText = Ty("&Lösung§00182§")

        mshoCcWin(1) = 1 : mshoCcWin(2) = 2
    End Sub
    Friend WithEvents imlRecReplay As System.Windows.Forms.ImageList
    Friend WithEvents imlInfoSent As System.Windows.Forms.ImageList
    Friend WithEvents imlView As System.Windows.Forms.ImageList
    Friend WithEvents _lblImgInfoCapt_5 As System.Windows.Forms.Label
    Friend WithEvents _lblImgInfoCapt_4 As System.Windows.Forms.Label
    Friend WithEvents _lblImgInfoCapt_3 As System.Windows.Forms.Label
    Friend WithEvents _lblImgInfoCapt_2 As System.Windows.Forms.Label
    Friend WithEvents _lblImgInfoCapt_1 As System.Windows.Forms.Label
    Friend WithEvents _lblImgInfoCapt_0 As System.Windows.Forms.Label
    Friend WithEvents imlInfoCapt As System.Windows.Forms.ImageList
#End Region
    Private Sub frmConnect_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' mblnActivated stops later Activated events, such as switching between MDI children, from
        ' running the setup again.
        If mblnActivated Then Exit Sub
        mblnActivated = True
        ActivateForm()
    End Sub
    Private Sub ActivateForm()

        ' The title follows the train type; any other value leaves the title unchanged.
        Select Case gUnitOpt.meintTrainType
            Case genuTT.View : SetFrmTitle(Me, Ty("Ansehen§06375§"))
            Case genuTT.Connect : SetFrmTitle(Me, Ty("Zuordnen§06376§"))
            Case genuTT.MChoice : SetFrmTitle(Me, Ty("Multiple Choice§00185§"))
        End Select
        If gUnitOpt.meintTrainType <> genuTT.Connect Then
            mblnPicConnectClear = True
            picConnect.Visible = False
        End If
        If gUnitOpt.meintTrainType <> genuTT.MChoice Then
            lblShpMC(0).Visible = False
            lblShpMC(1).Visible = False
        End If
        OptionsSet()

        gVF.ShowChapter(0, gUnitOpt)

        gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)

        ' View mode and learn mode 1 use a single box. Otherwise, only on a fresh start is the
        ' learning system copied from gNotify and the graph state cleared, so a continued unit
        ' keeps its current mLearnSys.
        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            mLearnSys.mintNBox = 1
        ElseIf gNotify.Train_mblnStartUnit Then
            mLearnSys.CopyFrom(gNotify.Train_mLearnSys)
            mGraphStateLearn.Clear()
        End If

        ' Both a start and a continue reset the display, but screens and half extents are cleared
        ' only on a fresh start, so a continued unit keeps them.
        If gNotify.Train_mblnStartUnit Or gNotify.Train_mblnContinueUnit Then
            mblnAbfRunning = False
            If Not gNotify.Train_mblnContinueUnit Then
                mScreens.Clear()
                mHalfExts.Clear()
            End If
            Dim shoI As Short
            For shoI = 1 To mshoNPicLoaded
                mblnPicTextClear(shoI) = True
                picText(shoI).Invalidate()
            Next
            picAvi.Visible = False
            imgBitmap.Visible = False
            rtfDisplay.Visible = False
            mblnPerCentActive = False
            ShowPercent()
            Positions()
        End If
        MakeLblInfoCapts(False)
        ControlVis()

        ' With neither flag set, this is only a re-show: repaint when needed and restore the
        ' cursor, leaving counters untouched.
        If Not gNotify.Train_mblnStartUnit And Not gNotify.Train_mblnContinueUnit Then
            If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
                picBox.Invalidate()
            End If
            MousePointerDefault()
        Else
            ' The start flag is consumed here, so a later activation cannot restart the unit.
            ' mintAbfRan is resized to gAbfs.Count without Preserve, so it starts out empty.
            gNotify.Train_mblnStartUnit = False
            ReDim mintAbfRan(gAbfs.Count)
            If gUnitOpt.meintTrainType = genuTT.MChoice Then gAbfs.CalcCatMatch(gVF, gUnitOpt.mstrCatMatch)

            lblShpMC(0).Visible = False
            lblShpMC(1).Visible = False
            mblnPicConnectClear = True
            picConnect.Invalidate()

            ' A fresh start zeroes all progress counters and the postpone list before screens are
            ' set up.
            If Not gNotify.Train_mblnContinueUnit Then
                gUnitOpt.mintAsked = 0
                gUnitOpt.mintLearned = 0
                gUnitOpt.mintPoints = 0
                gUnitOpt.mintTimeSum = 0
                gUnitOpt.mintLastAsked = 0
                gUnitOpt.mintNPostPoned = 0
                gUnitOpt.mstrPostPone = ""
                gUnitOpt.msngProgress = 0
                mToAsk.Clear()
                If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
                    If gUnitOpt.meintTrainType = genuTT.View Then
                        ' Screen count is the ceiling of queries per screen. For example, 25
                        ' queries at 6 per screen gives Int(24/6)+1 = 5, and 24 queries gives
                        ' Int(23/6)+1 = 4. With zero queries, Int(-1/6) is -1, so the result is 0.
                        ' mshoNConQuR must be nonzero.
                        mintNScreens = CInt(Int((gAbfs.Count - 1) / gUnitOpt.mshoNConQuR) + 1)
                        mScreens.ReDimScreen(mintNScreens)
                    Else
                        mintNScreens = 0
                    End If
                    mScreens.mintNextScreen = 1
                End If
                If gUnitOpt.meintTrainType = genuTT.View Then
                    mshoViewQA = 3
                End If
            Else
                ' On continue, the flag is consumed and the active index reset. The screen count
                ' comes from the kept screens, then MinMaxInt and MinMaxSho bound the next screen
                ' to 1 to mintNScreens and the view state to 0 to 3.
                gNotify.Train_mblnContinueUnit = False
                gUnitOpt.mshoActive = 0
                If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
                    mintNScreens = mScreens.Count
                End If
                mScreens.mintNextScreen = MinMaxInt(mScreens.mintNextScreen, 1, mintNScreens)
                mshoViewQA = MinMaxSho(mshoViewQA, 0, 3)
            End If
            If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
                ' View and learn mode 1 go through the exam object. The other modes instead lay
                ' out the learning graph for picBox's size with mLearnSys.mintNBox boxes, hiding
                ' it during Calc and showing it afterwards.
                mExam.Initialize(mintNScreens, gUnitOpt.meintTrainType, gUnitOpt.mblnExamRunning)
            Else
                mGraphStateLearn.mblnVisible = False : With mGraphData
                    .Calc(gGraphStyleLearn, mLearnSys.mintNBox, False, False, picBox.ClientRectangle.Width, picBox.ClientRectangle.Height, picBox.BackColor, 3)
                End With
                With mGraphStateLearn
                    .mintHighlightBox = -1 'zunächst kein hervorgehobener Kasten gewählt
                    .mblnJumping = False 'zunächst kein Hacken am unteren Kastenrand anzeigen
                    .mblnVisible = True
                End With
            End If
            picBox.Refresh()
        End If
        ' The exam evaluation button needs learn mode 1, a running exam and a mode other than
        ' View, all three together.
        cmdExamEval.Visible = gUnitOpt.mshoLearnMode = 1 And gUnitOpt.mblnExamRunning And gUnitOpt.meintTrainType <> genuTT.View 'Auswertung wegen Klausur sichtbar
        cmdMixWords.Visible = gUnitOpt.meintTrainType = genuTT.View 'Schaltfläche Vokabeln durcheinanderbringen sichtbar
        gUnitOpt.mdtmExamOffsetDateTime = Now()
        tmrExam.Interval = 100
        ' The exam timer ticks every 100 ms and runs only when time use and a running exam are
        ' both set.
        tmrExam.Enabled = gUnitOpt.mblnTimeUse And gUnitOpt.mblnExamRunning
        mdtmLastBreakDate = Now()
        DoEvents(genuDoEventsReason.RefreshScreen)

        ' DoEvents can let the form become hidden; in that case no item is asked.
        If Not Visible Then Exit Sub

        AskNextVoc()

        MousePointerDefault()
    End Sub

    Private Sub InitializeVP()
        Dim shoI As Short
        ' Reinitializes all 40 display objects with the global settings and the Connect picture
        ' style.
        For shoI = 1 To 40
            With mVP(shoI)
                .Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.Connect)
            End With
        Next
    End Sub

    Private Sub AskNextVocCalcPicOfHalf()

        Dim shoI As Short
        ' First clears the map for all mshoNConPic pictures. Questions then map to their own
        ' number, and answer half mshoHalfAnOffset+i maps to picture mshoPicAnOffset+i. For
        ' example, with offsets 10 and 4, half 11 maps to picture 5.
        For shoI = 1 To gUnitOpt.mshoNConPic
            mshoPicOfHalf(shoI) = 0
        Next
        Dim shoJ As Short
        Dim Tausch As Short
        For shoI = 1 To mshoThisConQu 'Fragen
            mshoPicOfHalf(shoI) = shoI
        Next
        For shoI = 1 To mshoThisConAn 'Antworten
            mshoPicOfHalf(CShort(mshoHalfAnOffset + shoI)) = CShort(mshoPicAnOffset + shoI)
        Next

        ' Outside View mode, questions and answers are shuffled separately, each only within its
        ' own range, so a question never takes an answer's picture. Each step is a swap, so the
        ' map stays a permutation.
        If gUnitOpt.meintTrainType <> genuTT.View Then
            For shoI = 1 To mshoThisConQu
                'noch an anderer Stelle umsortieren, damit Seite als Ganzes betrachtet Zufallsursprung hat
                shoJ = RndInt(1, mshoThisConQu)
                SwapSho(mshoPicOfHalf(shoI), mshoPicOfHalf(shoJ))
            Next shoI

            For shoI = 1 To mshoThisConAn
                shoJ = CShort(mshoHalfAnOffset + RndInt(1, mshoThisConAn))
                Tausch = CShort(mshoHalfAnOffset + shoI)
                SwapSho(mshoPicOfHalf(shoJ), mshoPicOfHalf(Tausch))
            Next shoI
        End If
    End Sub
    Private Sub AskNextVocDisplayHalfPrepare(ByVal vintIHalf As Integer)
        Dim shoT As Short
        Dim meintContUL As genuCT
        Dim shoS As Short
        Dim shoInset As Short
        Dim blnNeedEditor2Cap1 As Boolean

        ' Builds a fresh entry and fill-ins for one half and runs CallPPP with answers visible. It
        ' then lays the text out in its picture's client area, less the inset on both sides, and
        ' sizes the scroll bar. Translation content passes False for the flag that other content
        ' sets to True.
        GetValues(vintIHalf, shoT, meintContUL, shoS, shoInset)

        With mHalf(vintIHalf)
            mVP(vintIHalf).VEntry = New clsVEntry(.mshoLang, .mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoCon, False, gUnitOpt.mstrHapiInitSum) 'VEntry neu anlegen mit Nr. und Spracheinstellung
            mVP(vintIHalf).FillIns = New clsFillIns
            mblnAnswerVisible = True 'damit VEntry.ppp() und fi.as() Antwort verwenden
            CallPPP(vintIHalf, -1, meintContUL, False)
            blnNeedEditor2Cap1 = .meintCont = clsAbf.menuCont.Translation
            ' The Using block disposes of the Graphics object once layout is done.
            Using grLayout As System.Drawing.Graphics = picText(shoT).CreateGraphics()
                mVP(vintIHalf).Layout(grLayout, meintContUL, picText(shoT).ClientRectangle.Width - 2 * mintInsetX_Px(shoInset), picText(shoT).ClientRectangle.Height - 2 * mintInsetY_Px(shoInset), mshoScAlX(meintContUL), mshoScAlY(meintContUL), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, gVF.Stys.msngParaFact(clsVF.menuSty.conQuPara), Not blnNeedEditor2Cap1, False, gColors, 1.0F, 1.0F)
            End Using
            mVP(vintIHalf).MakeVsbText(vsbText(shoT), 0.0F)
        End With
    End Sub

    Private Sub AskNextVocCreateWrongAnswers()
        Dim shoI, shoJ, shoL, shoO As Short
        ' The candidate buffers start with slots 0 to 10, of which 1 to nIAnwFehler are used. They
        ' grow by 10 beyond the current count whenever they run full.
        Dim maxIAnwFehler As Integer = 10
        Dim nIAnwFehler As Integer
        Dim strWrong() = New String(maxIAnwFehler) {}
        Dim NoHalf() = New Integer(maxIAnwFehler) {}
        mshoThisConAnR = mshoThisConQuR
        mshoThisConAnW = 0

        nIAnwFehler = 0
        ' The empty branch skips harvesting when no wrong answers are wanted or when neither
        ' alternative option is set.
        If gUnitOpt.mshoNConAnW = 0 Or (Not gUnitOpt.mblnAltWrong And Not gUnitOpt.mblnAltMisGen) Then
        Else
            'nur erstellen, wenn gebraucht. (Nicht bei Klausur und lernoptimiert)
            'Vorhandene Antworten (=Fehler) lesen. Dabei alle möglichen Fehler auslesen.
            'Reihenfolge aus Fehlerpack ist dabei wichtig.
            'jede vorhandene Ein- oder Mehrfachauswahl kann oft ersetzt werden.
            'Beispiel:
            'current answer: "one|two|three" and possible wrong answers: "four" and "five",
            'then "one|two|four" and "one|two|five" are possible.
            For shoI = mshoHalfAnOffset + 1 To mshoHalfAnOffset + mshoThisConAnR 'Solange alle Antworten
                With mVP(shoI)
                    .VEntry = New clsVEntry(mHalf(shoI).mshoLang, mHalf(shoI).mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoCon, False, gUnitOpt.mstrHapiInitSum) 'VEntry neu anlegen mit Nr. und Spracheinstellung
                    .FillIns = New clsFillIns
                    mblnAnswerVisible = True 'damit VEntry.ppp() und fi.as() Antwort verwenden
                    CallPPP(shoI, -1, genuCT.AN, True)
                    ' Each right answer half is rebuilt, and its right fill-in pack is stored in
                    ' mHalf before any wrong variants are derived from it.
                    mHalf(shoI).mstrFillInPack = .FillIns.FillRightPack 'im Blatt merken
                    'einmaliger Aufruf je Antwort, damit nicht die Anzahl von falschen Antworten überschritten wird.
                    If gUnitOpt.mshoNConAnW > 0 And .FillIns.Count > 0 Then
                        With .FillIns
                            For shoJ = 1 To .Count
                                Dim FillInJ = .FillIn(shoJ)
                                ' Only fill-ins with a valid choice range (minimum above 0,
                                ' maximum at least the minimum) give candidates.
                                If FillInJ.mintChoiceMin > 0 And FillInJ.mintChoiceMax >= FillInJ.mintChoiceMin Then
                                    Dim FillRightPackJBefore = ""
                                    Dim FillRightPackJAfter = ""
                                    ' The right packs of all other fill-ins are split into those
                                    ' before J and those after J, so only fill-in J is varied.
                                    For shoL = 1 To .Count
                                        If shoL <> shoJ Then
                                            If shoL < shoJ Then
                                                FillRightPackJBefore = FillRightPackJBefore & .FillRightPack(shoL)
                                            Else
                                                FillRightPackJAfter = FillRightPackJAfter & .FillRightPack(shoL)
                                            End If
                                        End If
                                    Next
                                    ' Each choice that differs from the solution gives one
                                    ' candidate: the fill-in count, a null character, the right
                                    ' packs before, the wrong pack for this choice and the right
                                    ' packs after. For example, choices 5 to 8 with 6 as the
                                    ' solution give 3 candidates.
                                    For shoL = FillInJ.mintChoiceMin To FillInJ.mintChoiceMax
                                        If .mFillChoice(shoL).mstrText <> FillInJ.mstrSolve Then
                                            nIAnwFehler = nIAnwFehler + 1
                                            If nIAnwFehler > maxIAnwFehler Then
                                                maxIAnwFehler = nIAnwFehler + 10
                                                ReDim Preserve strWrong(maxIAnwFehler)
                                                ReDim Preserve NoHalf(maxIAnwFehler)
                                            End If
                                            'nur wrong Fillin für FillInJ erzeugen, vorheriges FillIn (jedes davor) richtig, nachfolgend (jedes danach) richtig oder falsch (jeweiliger Zufallsursrung) 
                                            strWrong(nIAnwFehler) = DataStr(.Count) & vbNullChar & FillRightPackJBefore & clsFillIns.FillWrongPack(.mFillChoice(shoL)) & FillRightPackJAfter
                                            NoHalf(nIAnwFehler) = shoI 'um bei Bedarf mehrfach verwenden zu können.
                                        End If
                                    Next shoL
                                End If
                            Next shoJ
                        End With
                    End If
                End With
            Next shoI
            'Falsche Antworten einsetzen.
            If gUnitOpt.mshoNConAnW > 0 AndAlso (gUnitOpt.mblnAltWrong Or gUnitOpt.mblnAltMisGen) And nIAnwFehler > 0 Then
                ' Takes min(mshoNConAnW, nIAnwFehler) candidates without repeats. Each pick copies
                ' its source half, overrides the pack, then moves the last candidate into the
                ' picked slot and shrinks the count. For example, picking 2 of 5 puts candidate 5
                ' in slot 2 and leaves 4 candidates.
                For shoI = mshoHalfAnOffset + mshoThisConAnR + 1 To mshoHalfAnOffset + mshoThisConAnR + MinSho(gUnitOpt.mshoNConAnW, nIAnwFehler)
                    'nur gewünschte Anzahl von falschen Antworten im Rätsel zulassen.
                    mshoThisConAnW = mshoThisConAnW + 1
                    'Anwendung jeweils nur einmal:
                    shoO = RndInt(1, nIAnwFehler)
                    'FillIn-Vorlage übertragen
                    mHalf(shoI).CopyFrom(mHalf(NoHalf(shoO)))
                    'abfragen der falschen Vorlage verbieten
                    mHalf(shoI).mstrFillInPack = strWrong(shoO)
                    strWrong(shoO) = strWrong(nIAnwFehler)
                    NoHalf(shoO) = NoHalf(nIAnwFehler)
                    nIAnwFehler = nIAnwFehler - 1
                Next shoI
            End If
        End If
        'noch fehlende falsche Antworten aus anderen Abfragen hinzufügen
        Dim blnMisGenIfNec As Boolean = gUnitOpt.meintTrainType = genuTT.MChoice And mshoThisConAnW > 0 And gUnitOpt.mblnAltMisGenIfNec
        If gUnitOpt.mshoNConAnW > mshoThisConAnW And Not gUnitOpt.mblnAltMisGen And Not blnMisGenIfNec Then 'noch genug Platz für Antworten vorhanden
            ' The loop starts after the wrong answers already made, so new halves follow them. For
            ' example, with offset 6, 3 right answers and 2 wrong ones, the first pool half is
            ' 6+3+3 = 12.
            For shoL = CShort(mshoThisConAnW + 1) To gUnitOpt.mshoNConAnW
WhileNextAN:
                ' In Multiple Choice, a drawn query whose direction or block differs from the
                ' first half's query is removed by swap-remove, and another is drawn without
                ' advancing shoL. An empty pool ends the loop, which can leave fewer wrong answers
                ' than requested.
                If mintNAbfRan > 0 Then 'Vorrat Abfragen vorhanden
                    shoO = RndInt(1, mintNAbfRan)
                    If gUnitOpt.meintTrainType = genuTT.MChoice AndAlso
                        ((gAbfs.mAbf(mintAbfRan(shoO)).meintDirec <> gAbfs.mAbf(mHalf(1).mintAbfNum).meintDirec) Or (gAbfs.mAbf(mintAbfRan(shoO)).meintBlock <> gAbfs.mAbf(mHalf(1).mintAbfNum).meintBlock)) Then
                        'wenn Multiple choice und neue Abfrage hat andern Richtung oder anderen Block
                        mintAbfRan(shoO) = mintAbfRan(mintNAbfRan)
                        mintNAbfRan = mintNAbfRan - 1
                        GoTo WhileNextAN
                    Else
                        ' mintHalfOfQU is zeroed and mintHalfOfAN set to the target half before
                        ' AskNextVocMakeHalf, which fills that half.
                        mintHalfOfQU = 0
                        mintHalfOfAN = CShort(mshoHalfAnOffset + mshoThisConAnR + shoL)
                        mHalf(mintHalfOfAN).mintAbfNum = mintAbfRan(shoO)
                        AskNextVocMakeHalf(mintAbfRan(shoO)) 'dabei wird mHalf(mintHalfOfAN).mlngPicNr kopiert

                        With mVP(mintHalfOfAN)
                            .VEntry = New clsVEntry(mHalf(mintHalfOfAN).mshoLang, mHalf(mintHalfOfAN).mstrText, True, True, True, False, gVF, gOptionsOpt.mshoDispInfoCon, False, gUnitOpt.mstrHapiInitSum) 'VEntry neu anlegen mit Nr. und Spracheinstellung
                            .FillIns = New clsFillIns
                            mblnAnswerVisible = True 'damit VEntry.ppp() und fi.as() Antwort verwenden
                            CallPPP(mintHalfOfAN, -1, genuCT.AN, True)
                            If mHalf(mintHalfOfAN).meintCont = clsAbf.menuCont.FormOrGap Then mHalf(mintHalfOfAN).GapContent()

                            mshoThisConAnW = mshoThisConAnW + 1 'zu diesem An gehört dieses neue AnW
                            ' The used query leaves the pool by swap-remove, so it cannot be drawn
                            ' twice on this page.
                            mintAbfRan(shoO) = mintAbfRan(mintNAbfRan)
                            mintNAbfRan = mintNAbfRan - 1
                        End With
                    End If
                Else
                    Exit For
                End If
            Next shoL
        End If
        ' Right answers always equal the question count, and the total picture count is questions
        ' plus right answers plus wrong answers.
        mshoThisConAnR = mshoThisConQuR
        mshoThisConAn = mshoThisConAnR + mshoThisConAnW 'noch = camaxAn weil Hälfte noch nicht erzeugt wurde
        mshoThisConPic = mshoThisConQu + mshoThisConAn
    End Sub

End Class
