Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards chkShowCorrLink_CheckStateChanged so that changing the checkbox during form setup
    ''' does not redraw the links.
    ''' </summary>
    Private mblnInitializeDone As Boolean

    Friend mGraphStateLearn As clsGraphState

    Private mControlBlock As clsControlBlock
    Private mHalf() As clsHalf
    Friend mHalfExts As clsHalfExts
    Private mVP() As clsVP

    Private mExam As clsExam

    Friend mToAsk As clsToAsk
    Friend mScreens As clsConnScreens

    Private mWavRecording As clsWavRecording

    ''' <summary>
    ''' Half indices that AskNextVocMakeHalf fills on the question and answer side; 0 skips that
    ''' side. The add-info and add-sentence buttons also treat them as the current halves.
    ''' </summary>
    Private mintHalfOfQU As Integer
    Private mintHalfOfAN As Integer

    Private mstrSolveText As String

    ''' <summary>
    ''' Correct partner picture for each picture index; cmdHint and cmdRight2 copy values from it
    ''' into mshoLinkLR.
    ''' </summary>
    Private mshoCorrectLink() As Short
    ''' <summary>
    ''' 0 while the round is open (cmdHint acts only then). The checkbox handler sets 1 or 2;
    ''' cmdRight and cmdRight2 force the solution only when it is above 0.
    ''' </summary>
    Private mshoSolved As Short
    Private mintCurExpMin As Integer
    Private mintCurExpNorm As Integer
    Private mintCurExpMax As Integer

    Private mshoScAlX() As Short
    Private mshoScAlY() As Short

    ''' <summary>
    ''' Indexed by question picture, holds the answer picture currently linked to it, or 0 when
    ''' unlinked.
    ''' </summary>
    Private mshoLinkLR() As Short
    Private mblnHintGiven() As Boolean

    Private mshoLinkFrom As Short
    Private mshoLinkTo As Short

    Private mintInsetX_Px() As Integer
    Private mintInsetY_Px() As Integer

    ''' <summary>
    ''' Pool of gAbfs entry numbers used for distractors; mintNAbfRan is the live length after
    ''' compaction and removals.
    ''' </summary>
    Private mintAbfRan() As Integer
    Private mintNAbfRan As Integer

    ''' <summary>
    ''' Counts per round: W is the number of added wrong questions, R the number of real questions,
    ''' and the plain one is their total.
    ''' </summary>
    Private mshoThisConQuW As Short
    Private mshoThisConQuR As Short
    Private mshoThisConQu As Short

    Private mshoThisConAnR As Short
    '   = mshoThisConQuR lässt sich an anderen Stellen als ThisConQuR weitermanipulieren ohne ThisConAnR zu verändern

    Private mshoPicAnOffset As Short
    Private mshoHalfAnOffset As Short
    '   MChoice => mshoPicAnOffset = ThisConQu

    Private mblnAnswerVisible As Boolean
    ''' <summary>
    ''' Visibility flag per half. Questions use the first gUnitOpt.mshoNConQu slots, answers the
    ''' slots that follow.
    ''' </summary>
    Private mblnViewNow() As Boolean

    Private mintNScreens As Integer
    Private mintIScreen As Integer

    ''' <summary>
    ''' 0 shows answers only, 3 questions only, 1 and 2 show both; cmdQA_MouseDown derives
    ''' mblnViewNow from it.
    ''' </summary>
    Friend mshoViewQA As Short

    Public WithEvents chkShowCorrLink As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Collects the entry numbers for one round into mHalf. Returns True only after the round was
    ''' cancelled because nothing was left to ask.
    ''' </summary>
    Private Function AskNextVocGetQuestions() As Boolean

        Dim intIToAsk As Integer
        Dim intA, intN, intW, intM As Integer
        Dim shoH As Short
        Dim shoQ As Short
        Dim shoANow As Short

        For shoH = 1 To gUnitOpt.mshoNConPic
            mHalf(shoH).Clear()
        Next

        shoQ = 0
        intIToAsk = 0
        intW = gUnitOpt.mintAsked
        ' Each pass takes one question: a positive mToAsk entry if one is at the current position
        ' (not in Exam), otherwise the next unasked gAbfs entry. Example: Count 10, mintAsked 3,
        ' NConQuR 4, mToAsk = {5, -1}. The passes give 5, then 4, 5, 6.
        Do
            intIToAsk = intIToAsk + 1
            If mToAsk.Count >= intIToAsk And Not gUnitOpt.mshoLearnMode = modMain.genuLM.Exam Then
                If mToAsk.Item(intIToAsk) > 0 Then
                    ' ============> Frage gefunden
                    shoQ = shoQ + 1
                    mHalf(shoQ).mintAbfNum = mToAsk.Item(intIToAsk)
                    ' Marks the queue entry as used so RemoveLeadingEntriesSpecial and later
                    ' rounds do not take it again.
                    mToAsk.Item(intIToAsk) = -1
                    ' ============> nächste Frage
                    Continue Do
                End If
            End If
            If intW < gAbfs.Count Then
                intW = intW + 1
                gUnitOpt.mintAsked = gUnitOpt.mintAsked + 1
                ' Moves the entry at intW into the slot just counted as asked, so the first
                ' mintAsked positions of gAbfs are always the asked ones.
                If intW > gUnitOpt.mintAsked Then gAbfs.Swap(gUnitOpt.mintAsked, intW)
                shoQ = shoQ + 1
                mHalf(shoQ).mintAbfNum = gUnitOpt.mintAsked
                gAbfs.mAbf(gUnitOpt.mintAsked).mintBox = -1
                If (gUnitOpt.mshoLearnMode <> modMain.genuLM.Exam) Then
                    ' Shows the remaining count one higher during the jump animation, then lowers
                    ' it and raises the asked counter by one.
                    mGraphStateLearn.mintVocCount(0) = gAbfs.Count - gUnitOpt.mintAsked + 1
                    picBox.Refresh()
                    GraphJumpCall(0, 1)
                    mGraphStateLearn.mintVocCount(0) = gAbfs.Count - gUnitOpt.mintAsked
                    mGraphStateLearn.mintVocCount(1) = mGraphStateLearn.mintVocCount(1) + 1
                    picBox.Invalidate()
                End If
                ' ============> nächste Frage
            ElseIf (intIToAsk >= mToAsk.Count Or gUnitOpt.mshoLearnMode = modMain.genuLM.Exam) And intW >= gAbfs.Count Then
                Exit Do
            End If
        Loop Until shoQ = gUnitOpt.mshoNConQuR Or intW >= gAbfs.Count And (intIToAsk >= mToAsk.Count Or gUnitOpt.mshoLearnMode = modMain.genuLM.Exam)
        mshoThisConQuR = shoQ
        mshoThisConAnR = mshoThisConQuR
        If gUnitOpt.mshoLearnMode <> modMain.genuLM.Exam Then
            ' With no question found outside Exam mode, the session is cancelled rather than
            ' showing an empty round.
            If mshoThisConQuR = 0 Then
                MousePointerDefault()

                mmuCancel_Click(mmuCancel, New System.EventArgs())
                AskNextVocGetQuestions = True
                Exit Function
            End If
            mToAsk.RemoveLeadingEntriesSpecial(gUnitOpt.mshoNConQuR)
        End If

        ' Starts from all entry numbers and zeroes those already used as real questions, so a
        ' distractor never repeats one of them.
        If gUnitOpt.mshoNConQuW > 0 Or gUnitOpt.mshoNConAnW > 0 Then
            For intA = 1 To gAbfs.Count
                mintAbfRan(intA) = intA
            Next
            mintNAbfRan = gAbfs.Count
            For intA = 1 To shoQ
                mintAbfRan(mHalf(intA).mintAbfNum) = 0
            Next

            ' In multiple choice, only entries sharing the first question's mstrCatMatch are kept.
            ' The others are negated so they can be restored later.
            If gUnitOpt.meintTrainType = modMain.genuTT.MChoice Then
                '       => jetzt mintAbfRan() löschen entsprechend mshoNConAnW
                intM = 0
                For intA = 1 To mintNAbfRan
                    If mintAbfRan(intA) > 0 Then
                        If gAbfs.mAbf(mintAbfRan(intA)).mstrCatMatch <> gAbfs.mAbf(mHalf(1).mintAbfNum).mstrCatMatch Then
                            'Antwort nicht gleicher Kategorie
                            'UPGRADE_WARNING: Eine Untergrenze von Array mintAbfRan wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                            mintAbfRan(intA) = -mintAbfRan(intA)
                        Else
                            intM = intM + 1
                        End If
                    End If
                Next
                ' intN is how many more distractors are needed than same-category entries exist.
                ' Example: mshoNConAnW 4 with 1 match gives 3, so 3 negated entries are restored
                ' after shuffling.
                intN = gUnitOpt.mshoNConAnW - intM
                If intN > 0 Then
                    'genug Antworten gleicher Kategorie?
                    'Reihenfolge noch einmal ordentlich durchmischen
                    For intA = 1 To mintNAbfRan
                        'UPGRADE_WARNING: Eine Untergrenze von Array mintAbfRan wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                        SwapInt(mintAbfRan(intA), mintAbfRan(RndInt(1, mintNAbfRan)))
                    Next
                    For intA = 1 To mintNAbfRan
                        ' Restores entries from the shuffled order, so the extra distractors from
                        ' other categories are random.
                        If intN <= 0 Then Exit For ' (=0 genug, <0 zuviele)
                        'UPGRADE_WARNING: Eine Untergrenze von Array mintAbfRan wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                        If mintAbfRan(intA) < 0 Then
                            'UPGRADE_WARNING: Eine Untergrenze von Array mintAbfRan wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                            mintAbfRan(intA) = -mintAbfRan(intA)
                            intN = intN - 1
                        End If
                    Next
                End If
            End If
            '       => mintAbfRan() komprimieren bzw. löschen
            mintNAbfRan = 0
            ' Keeps only positive entries, packed to the front; mintNAbfRan becomes their count.
            For intA = 1 To gAbfs.Count
                'UPGRADE_WARNING: Eine Untergrenze von Array mintAbfRan wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                If mintAbfRan(intA) > 0 Then
                    mintNAbfRan = mintNAbfRan + 1
                    mintAbfRan(mintNAbfRan) = mintAbfRan(intA)
                End If
            Next
        End If

        If gUnitOpt.mshoNConQuW > 0 Then
            For shoANow = 1 To gUnitOpt.mshoNConQuW
                '       ===========> Abbruch
                If mintNAbfRan <= 0 Then Exit For
                ' Draws without replacement: the picked slot is overwritten by the last entry and
                ' the pool shrinks by one. The loop stops early when the pool runs empty.
                intA = RndInt(1, mintNAbfRan)
                '       ===========> Frage gefunden
                shoQ = shoQ + 1
                mHalf(shoQ).mintAbfNum = mintAbfRan(intA)
                'UPGRADE_WARNING: Eine Untergrenze von Array mintAbfRan wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                mintAbfRan(intA) = mintAbfRan(mintNAbfRan)
                mintNAbfRan = mintNAbfRan - 1
                '       ===========> naechste Frage
            Next
        End If

        mshoThisConQuW = shoQ - mshoThisConQuR
        mshoThisConQu = shoQ

        ' Answer halves are stored after all question halves, at position mshoThisConQu plus the
        ' question number.
        mshoHalfAnOffset = mshoThisConQu

        If gUnitOpt.mshoLearnMode <> modMain.genuLM.Exam Then

            ' Connect mode labels the solve button with a correction caption; other modes restore
            ' the stored caption.
            If gUnitOpt.meintTrainType = modMain.genuTT.Connect Then
                'UPGRADE_WARNING: Die Eigenschaft cmdSolve.Text hat eine neue Verhaltensweise. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="DFCDE711-9694-47D7-9C50-45A99CD8E91E"'
                cmdSolve.Text = Ty("K&orrektur§00186§")
            Else
                cmdSolve.Text = mstrSolveText
            End If
            EnableRightWrongLearned(gOptionsOpt.mblnSolveOmit)
            EnableSolve(True)
        End If

    End Function

    ''' <summary>
    ''' Fills the question half (mintHalfOfQU) and/or answer half (mintHalfOfAN) from gAbfs entry
    ''' intIAbf. Entries with mintVocID below 1 just clear the halves.
    ''' </summary>
    Private Sub AskNextVocMakeHalf(ByVal intIAbf As Integer)
        Dim vbAN, vbQU As Boolean
        Dim rowFirst As DataRow
        Dim objHalfHelpQU As clsHalf
        Dim objHalfHelpAN As clsHalf
        Dim objAbf As clsAbf

        rowFirst = Nothing
        objHalfHelpQU = Nothing
        objHalfHelpAN = Nothing

        vbQU = (mintHalfOfQU > 0)
        If vbQU Then objHalfHelpQU = mHalf(mintHalfOfQU)
        vbAN = (mintHalfOfAN > 0)
        If vbAN Then objHalfHelpAN = mHalf(mintHalfOfAN)

        objAbf = gAbfs.mAbf(intIAbf)

        With objAbf

            If .mintVocID < 1 Then

                If vbQU Then objHalfHelpQU.Clear()
                If vbAN Then objHalfHelpAN.Clear()

            Else

                ' Looks the row up by primary key. A missing row leaves rowFirst Nothing, and
                ' NoMatchText is shown instead of the entry text.
                rowFirst = gVF.mdtabVoc.Rows.Find(.mintVocID)

                If vbQU Then
                    objHalfHelpQU.mintShowTillSent = .mintShowTillSent(1)
                    objHalfHelpQU.meintBlock = .meintBlock
                    objHalfHelpQU.meintCont = .meintCont
                End If

                If vbAN Then
                    objHalfHelpAN.mintShowTillSent = .mintShowTillSent(2)
                    objHalfHelpAN.meintBlock = .meintBlock
                    objHalfHelpAN.meintCont = .meintCont
                End If

                ' The question language is 2 for Lang2ToLang1, or for Random with probability 0.5,
                ' otherwise 1. The answer uses the other language only for Translation content and
                ' the same language otherwise.
                If .meintDirec = clsAbf.menuDirec.Lang2ToLang1 Or (.meintDirec = clsAbf.menuDirec.Random And RndBool(0.5)) Then
                    If vbQU Then objHalfHelpQU.mshoLang = 2
                    If vbAN Then objHalfHelpAN.mshoLang = IIfSho(.meintCont = clsAbf.menuCont.Translation, 1, 2)
                Else
                    If vbQU Then objHalfHelpQU.mshoLang = 1
                    If vbAN Then objHalfHelpAN.mshoLang = IIfSho(.meintCont = clsAbf.menuCont.Translation, 2, 1)
                End If

                If vbQU Then
                    If rowFirst Is Nothing Then
                        objHalfHelpQU.mstrText = NoMatchText()
                    Else
                        'UPGRADE_WARNING: Eine Untergrenze von Array mstrCOL_STR_ENT wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                        objHalfHelpQU.mstrText = ObjStr(rowFirst.Item(gVF.mstrCOL_STR_ENT(objHalfHelpQU.mshoLang)), "", "")
                    End If
                    objHalfHelpQU.mstrVocMx = .mstrQVocMx
                    objHalfHelpQU.mstrSentMx = .mstrQSentMx
                    objHalfHelpQU.meintCT = genuCT.QU
                    objHalfHelpQU.mstrVMedsSignatureSum = ""
                End If

                If vbAN Then
                    If rowFirst Is Nothing Then
                        objHalfHelpAN.mstrText = NoMatchText()
                    Else
                        'UPGRADE_WARNING: Eine Untergrenze von Array mstrCOL_STR_ENT wurde geändert von 1 auf 0. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE8-C514-4468-8EE8-40EF7FFC6D65"'
                        objHalfHelpAN.mstrText = ObjStr(rowFirst.Item(gVF.mstrCOL_STR_ENT(objHalfHelpAN.mshoLang)), "", "")
                    End If

                    ' Gap/form content and dictation check the answer against the question-side
                    ' matrices, because both sides are in the same language.
                    If .meintCont = clsAbf.menuCont.FormOrGap Or gUnitOpt.meintTrainType = modMain.genuTT.Dictation Then
                        objHalfHelpAN.mstrVocMx = .mstrQVocMx
                        objHalfHelpAN.mstrSentMx = .mstrQSentMx
                    Else
                        objHalfHelpAN.mstrVocMx = .mstrAVocMx
                        objHalfHelpAN.mstrSentMx = .mstrASentMx
                    End If

                    objHalfHelpAN.meintCT = genuCT.AN
                    objHalfHelpAN.mstrVMedsSignatureSum = ""
                End If

                ' Operator precedence makes this (not View and not Exam) or mintTry <= 0. Only
                ' View or Exam entries already tried keep the stored mintShowTillSent.
                If Not gUnitOpt.meintTrainType = modMain.genuTT.View And Not gUnitOpt.mshoLearnMode = modMain.genuLM.Exam Or .mintTry <= 0 Then
                    If vbQU Then objHalfHelpQU.mintShowTillSent = -1
                    If vbAN Then objHalfHelpAN.mintShowTillSent = -1
                    If gOptionsOpt.mshoDispSentCon = 1 Or gOptionsOpt.mshoDispSentCon = 2 Then
                        ' With sentence display option 1 or 2, single-word blocks get 0 instead of
                        ' -1.
                        If vbQU Then If objHalfHelpQU.meintBlock = clsAbf.menuBlock.Wrd Then objHalfHelpQU.mintShowTillSent = 0
                        If vbAN Then If objHalfHelpAN.meintBlock = clsAbf.menuBlock.Wrd Then objHalfHelpAN.mintShowTillSent = 0
                    End If
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Builds every real question with its answer half at mshoThisConQu + question number. Example:
    ''' 3 real and 2 wrong questions put answers in halves 6 to 8. The wrong questions 4 and 5 get
    ''' no answer half.
    ''' </summary>
    Private Sub AskNextVocMakeRightHalves()
        Dim shoQ, shoA As Short
        For shoQ = 1 To mshoThisConQuR
            mintHalfOfQU = shoQ
            mintHalfOfAN = mshoThisConQu + shoQ
            mHalf(mintHalfOfAN).mintAbfNum = mHalf(shoQ).mintAbfNum
            ' An entry number above gAbfs.Count is built as entry 0, which clears both halves.
            If mHalf(shoQ).mintAbfNum <= gAbfs.Count Then
                AskNextVocMakeHalf(mHalf(shoQ).mintAbfNum)
            Else
                AskNextVocMakeHalf(0)
            End If
            ' Only the answer half gets a view entry, fill-ins and CallPPP here.
            mVP(mintHalfOfAN).VEntry = New clsVEntry(mHalf(mintHalfOfAN).mshoLang, mHalf(mintHalfOfAN).mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoCon, False, gUnitOpt.mstrHapiInitSum)
            mVP(mintHalfOfAN).FillIns = New clsFillIns
            mblnAnswerVisible = True
            CallPPP(mintHalfOfAN, -1, genuCT.AN, True)
            If mHalf(mintHalfOfAN).meintCont = clsAbf.menuCont.FormOrGap Then mHalf(mintHalfOfAN).GapContent()
        Next
        If mshoThisConQuW > 0 Then
            For shoA = 1 To mshoThisConQuW
                mintHalfOfQU = mshoThisConQuR + shoA
                ' A zero answer index makes AskNextVocMakeHalf fill only the question side. It
                ' also leaves the answer-side buttons inactive after this loop.
                mintHalfOfAN = 0
                AskNextVocMakeHalf(mHalf(mshoThisConQuR + shoA).mintAbfNum)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the view entry of one half and lays it out again inside its picture box.
    ''' </summary>
    Private Sub RestorePicturesDisplayHalfPrepare(ByVal vintIHalf As Integer)
        Dim vbTranslation As Boolean
        Dim vtyCT As genuCT
        Dim vshoIQ As Short
        Dim vshoIWin, vshoPicQA As Short
        ' GetValues gives the picture index, content type and inset slot used for the layout
        ' below.
        Call GetValues(vintIHalf, vshoIQ, vtyCT, vshoIWin, vshoPicQA)
        mVP(vintIHalf).VEntry = New clsVEntry(mHalf(vintIHalf).mshoLang, mHalf(vintIHalf).mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoCon, False, gUnitOpt.mstrHapiInitSum)
        mVP(vintIHalf).FillIns = New clsFillIns
        mblnAnswerVisible = True
        Call CallPPP(vintIHalf, -1, vtyCT, False)
        vbTranslation = (mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation)
        Using grfLayout As System.Drawing.Graphics = picText(vshoIQ).CreateGraphics()
            ' The usable area is the client size minus the inset on both sides. Example: width 400
            ' with inset 10 gives 380.
            mVP(vintIHalf).Layout(grfLayout, vtyCT, picText(vshoIQ).ClientRectangle.Width - 2 * mintInsetX_Px(vshoPicQA), picText(vshoIQ).ClientRectangle.Height - 2 * mintInsetY_Px(vshoPicQA), mshoScAlX(vtyCT), mshoScAlY(vtyCT), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, gVF.Stys.msngParaFact(3), Not vbTranslation, False, gColors, 1, 1)
        End Using
    End Sub

    ''' <summary>
    ''' Reveals or hides the correct links only for a finished Connect exam: checked sets mshoSolved
    ''' to 2, unchecked to 1.
    ''' </summary>
    Private Sub chkShowCorrLink_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowCorrLink.CheckStateChanged

        If Not mblnInitializeDone Then Exit Sub
        If gUnitOpt.meintTrainType <> modMain.genuTT.Connect Then Exit Sub
        If gUnitOpt.mshoLearnMode <> modMain.genuLM.Exam Then Exit Sub
        If gUnitOpt.mblnExamRunning Then Exit Sub

        mshoSolved = IIfSho(BlnOfChk(chkShowCorrLink), 2, 1)
        Call ShowLinks()

    End Sub

    Private Sub cmdAddInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddInfo.Click
        Dim Index As Short = cmdAddInfo.GetIndex(eventSender)
        Dim vbAN As Boolean
        Dim intIHalf As Integer

        ' When IsInfoQ holds, the question half is used. The answer half needs the answer to be
        ' visible first.
        vbAN = clsControlBlock.IsInfoQ(Index)
        If vbAN Then intIHalf = mintHalfOfQU
        If Not vbAN Then intIHalf = mintHalfOfAN

        If Not vbAN Then
            If Not mblnAnswerVisible Then Exit Sub
        End If

        If intIHalf = 0 Then Exit Sub

        ' Adds the requested info level, then recalculates the half so the display grows
        ' accordingly.
        Call mVP(intIHalf).VEntry.DisplayInfo(clsControlBlock.IsInfo2(Index), mHalf(intIHalf).mintShowTillSent)
        Call CalcVP(intIHalf, True, 1)

        Call SetFocusAwayFromCmd()
    End Sub

    Private Sub cmdAddSent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddSent.Click
        Dim Index As Short = cmdAddSent.GetIndex(eventSender)
        Dim vbAN As Boolean
        Dim intIHalf As Integer

        ' Like cmdAddInfo_Click, but it extends the sentence matrix and then plays the media for
        ' the new position.
        vbAN = clsControlBlock.IsSentQ(Index)

        If vbAN Then intIHalf = mintHalfOfQU

        If Not vbAN Then intIHalf = mintHalfOfAN

        If intIHalf = 0 Then Exit Sub

        mHalf(intIHalf).AddSentInMx(Index)
        Call CalcVP(intIHalf, True, 1)
        Call clsMedia.PlayMxPos(gVF, mVP(intIHalf), mHalf(intIHalf).mshoLang, mHalf(intIHalf).meintCT, False, True, mHalf(intIHalf).mintShowTillSent, False, False, True, True)

        Call SetFocusAwayFromCmd()
    End Sub

    Private Sub cmdExamEval_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExamEval.Click

        If gUnitOpt.mshoLearnMode <> modMain.genuLM.Exam Then Exit Sub

        ' During a running exam the user must confirm; anything other than Yes leaves the exam
        ' open.
        If gUnitOpt.mblnExamRunning Then
            'UPGRADE_WARNING: VBRUN wurde in einen anderen Typ geändert. Klicken Sie hier für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
            If MsgBox(Ty("Sind Sie sicher, dass Sie mit dem Ausfüllen des Tests fertig sind und den Test auswerten lassen möchten?§00187§"), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.DefaultButton2, "") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Call ToDoExam(True)

    End Sub

    ''' <summary>
    ''' Links one picture to its correct partner without solving the rest. With no picture selected,
    ''' the button is disabled instead.
    ''' </summary>
    Private Sub cmdHint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHint.Click
        Dim shoAnServe As Short
        Dim intI As Integer

        If gUnitOpt.meintTrainType = modMain.genuTT.Connect And mshoSolved = 0 Then
            If mshoLinkFrom = 0 Then
                cmdHint.Enabled = False
                Exit Sub
            Else
                shoAnServe = mshoCorrectLink(System.Math.Abs(mshoLinkFrom))
                ' Pictures above mshoPicAnOffset are answers. If the correct partner is a
                ' question, that question gets the link. Example: offset 5, from -7, correct(7) =
                ' 2 sets mshoLinkLR(2) = 7.
                If System.Math.Abs(mshoLinkFrom) > mshoPicAnOffset Then
                    If shoAnServe <= mshoPicAnOffset Then
                        mshoLinkLR(shoAnServe) = System.Math.Abs(mshoLinkFrom)
                        mblnHintGiven(shoAnServe) = True
                    End If
                Else
                    ' A question was selected. Any other question already linked to the correct
                    ' answer is unlinked first, so each answer keeps only one link.
                    For intI = 1 To mshoThisConQu
                        If mshoLinkLR(intI) = mshoCorrectLink(System.Math.Abs(mshoLinkFrom)) Then mshoLinkLR(intI) = 0
                    Next
                    mshoLinkLR(System.Math.Abs(mshoLinkFrom)) = shoAnServe
                    mblnHintGiven(System.Math.Abs(mshoLinkFrom)) = True
                End If
                ' Clears the pending selection so the next click starts a new link.
                mshoLinkFrom = 0
                mshoLinkTo = 0
                Call ShowLinks()
            End If
        End If

        Call SetFocusAwayFromCmd()
    End Sub

    Private Sub cmdLearned2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLearned2.Click
        ' In View or Exam mode this jumps back to screen 1.
        If gUnitOpt.meintTrainType = modMain.genuTT.View Or gUnitOpt.mshoLearnMode = modMain.genuLM.Exam Then
            mScreens.mintNextScreen = 1
            ToDoExam(False)
            Exit Sub
        End If
        ' A solved Connect round is routed with cmdLearned as sender, not this button.
        If gUnitOpt.meintTrainType = modMain.genuTT.Connect And mshoSolved > 0 Then
            cmdLearned_Click(Me.cmdLearned, New System.EventArgs())
            Exit Sub
        End If
        cmdLearned_Click(eventSender, eventArgs)
    End Sub

    Private Sub cmdMixWords_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMixWords.Click
        Dim intI, intJ As Integer
        Dim intM, intN As Integer

        ' In View mode, the scan walks back from the end to the last half with a valid vocabulary
        ' ID. Within that range it swaps random pairs only when both sides have valid IDs, so
        ' entries without an ID keep their places.
        If gUnitOpt.meintTrainType = modMain.genuTT.View Then
            intN = mHalfExts.Count
            Do Until gAbfs.mAbf(mHalfExts.mHalfExt(intN).mintAbfNum).mintVocID >= 1 Or intN <= 0
                intN = intN - 1
            Loop
            If intN > 0 Then
                For intI = 1 To intN
                    intJ = RndInt(1, intN)
                    If gAbfs.mAbf(mHalfExts.mHalfExt(intI).mintAbfNum).mintVocID > 0 And gAbfs.mAbf(mHalfExts.mHalfExt(intJ).mintAbfNum).mintVocID > 0 Then mHalfExts.Mix(intI, intJ)
                Next
            End If
        End If

        For intI = 1 To mintNScreens
            intM = 0
            For intJ = mScreens.mScreen(intI).mintHalfExtMin To mScreens.mScreen(intI).mintHalfExtMax
                If gAbfs.mAbf(mHalfExts.mHalfExt(intJ).mintAbfNum).mintTry = 1 Then intM = intM + 1
            Next
            ' Progress is the rounded share of halves tried once, clamped to 0..100. Example: 3 of
            ' 8 gives Int(37.5 + 0.5) = 38.
            mScreens.mScreen(intI).mshoProgress = MinMaxSho(Int(intM / (mScreens.mScreen(intI).mintHalfExtMax - mScreens.mScreen(intI).mintHalfExtMin + 1) * 100 + 0.5), 0, 100)
        Next

        mExam.intCurTask = mintIScreen
        picBox.Invalidate()

        ' Redisplays the current screen so the new order shows.
        mScreens.mintNextScreen = mintIScreen
        ToDoExam(False)
    End Sub

    Private Sub cmdQA_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdQA.MouseDown
        Dim Index As Short = cmdQA.GetIndex(eventSender)
        Dim vbAllEqual As Boolean
        Dim i As Integer

        ' Index 0 shows questions only and index 2 answers only. Index 1 with a left click shows
        ' both unless all are already visible. Otherwise it hides one side: answers-only from
        ' states 0 and 1, questions-only from states 2 and 3.
        Select Case Index
            Case 0 : mshoViewQA = 3
            Case 1
                vbAllEqual = True
                For i = 1 To (2 * mshoThisConQu)
                    If Not mblnViewNow(i) Then vbAllEqual = False
                Next i
                If (eventArgs.Button = MouseButtons.Left) And Not vbAllEqual Then
                    mshoViewQA = IIfSho((mshoViewQA < 2), 1, 2)
                Else
                    mshoViewQA = IIfSho((mshoViewQA < 2), 0, 3)
                End If
            Case 2 : mshoViewQA = 0
        End Select
        For i = 1 To gUnitOpt.mshoNConQu
            mblnViewNow(i) = (mshoViewQA >= 1)
            mblnViewNow(gUnitOpt.mshoNConQu + i) = (mshoViewQA <= 2)
        Next i

        Call ViewVisibles()
    End Sub

    ''' <summary>
    ''' Recording runs while the button is held; MouseUp stops it.
    ''' </summary>
    Private Sub cmdRecord_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseDown

        Call StartRecording()

    End Sub

    Private Sub cmdRecord_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdRecord.MouseUp

        ' Replay is enabled only after an actual recording object was stopped.
        If Not mWavRecording Is Nothing Then
            Call mWavRecording.StopRecording()
            mControlBlock.EnableReplay(True)
        End If

    End Sub

    Private Sub cmdReplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReplay.Click
        Dim strPFTmp As String

        ' Highlights the button while the recorded temp file plays and restores its colour when
        ' PlayFile returns.
        cmdReplay.BackColor = gColors(clsColors.menuType.SystemControlCmdHighlight)

        strPFTmp = PathAndFile(gUser.mstrPathDataTmp, "RecUnit.tmp")

        Call clsMedia.PlayFile(strPFTmp, True, -1, -1)

        cmdReplay.BackColor = gColors(clsColors.menuType.SystemControlCmd)

    End Sub

    Private Sub cmdRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRight.Click

        If gUnitOpt.meintTrainType = modMain.genuTT.View Or gUnitOpt.mshoLearnMode = modMain.genuLM.Exam Then
            If mScreens.SetNextScreen(mintIScreen, mintNScreens, gUnitOpt) Then
                ToDoExam(False)
            End If
            Exit Sub
        End If

        If gUnitOpt.meintTrainType = modMain.genuTT.MChoice And mshoSolved > 0 Then
            ' Multiple choice has a single question, so forcing link 1 to its correct answer and
            ' solving finishes the round.
            mshoLinkLR(1) = mshoCorrectLink(1)
            cmdSolve_Click(Me.cmdSolve, New System.EventArgs())
        End If

        ' Forwarding is safe: cmdRight2 handles a solved Connect round itself and never calls back
        ' here in that case.
        If gUnitOpt.meintTrainType = modMain.genuTT.Connect And mshoSolved > 0 Then
            cmdRight2_Click(Me.cmdRight2, New System.EventArgs())
        End If

    End Sub

    Private Sub cmdRight2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRight2.Click

        ' In View or Exam mode this jumps to the last screen.
        If gUnitOpt.meintTrainType = modMain.genuTT.View Or gUnitOpt.mshoLearnMode = modMain.genuLM.Exam Then
            If mScreens.SetLastScreen(mintIScreen, mintNScreens, gUnitOpt) Then
                ToDoExam(False)
            End If
            Exit Sub
        End If

        '       spezieller Fall Verbinden: cmdSolve_Click mustergültig ersetzt
        If gUnitOpt.meintTrainType = modMain.genuTT.Connect And mshoSolved > 0 Then
            Dim intI As Integer
            ' Sets every link to its correct partner before solving, so the round is evaluated as
            ' all correct.
            For intI = 1 To mshoThisConQu
                mshoLinkLR(intI) = mshoCorrectLink(intI)
            Next
            Call cmdSolve_Click(Me.cmdSolve, New System.EventArgs())
            Exit Sub
        End If

        ' Other modes fall back to cmdRight_Click; it does not call back here, because a solved
        ' Connect round was handled above.
        cmdRight_Click(eventSender, eventArgs)

    End Sub
End Class
