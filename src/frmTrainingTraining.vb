' Prepares and paints the training text of the question and answer windows, moves the input focus
' between gaps, and rates what the learner enters. CallPPP masks the sentence entries and composes
' the clsVP for one content type, and on a first pass it creates or fills the gaps; PrintVoc then
' repaints the matching picture box, fading only in Super mode. FillInFocus saves the typed text
' of the gap being left, places rtfInput or the choice list at the new gap, scrolls the windows
' smoothly to it and hands solved gaps to ShowSpellCheck, which rates them through mSpelling and
' FillInFate. The methods share form state such as mActiveFillIn, mVP, mFillInFocusOfCT and the
' picText and vsbText arrays. Each catches its own exceptions and reports them through ErrorMsg.
Partial Friend Class frmTraining
    Inherits System.Windows.Forms.Form

    '### Indexierung ###

    'RTF

    '##################################################################################################
    '### CallPPP  Prepare Print vocabulary in the QU or AN ############################################
    '##################################################################################################
    Private Sub CallPPP(ByVal vHalf As clsHalf, ByVal veintWin As menuWin, ByVal veintCT As genuCT, ByVal vblnFirstTime As Boolean)
        ' Runs once per window. On the first AN pass of translation content it also builds the
        ' translation matrices of both halves. On the first QU pass of other content it creates
        ' the fill-ins that later passes reuse.
        Try

            With vHalf

                Dim vintNSentRead As Integer '                      '--- number of all sentences read in to <vVoc> (not raede are gapped)
                Dim vstrSentMx As String '                          '--- In counsellor mode, the unrevealed sentence entries are overwritten with zero
                Dim vstrVocMx As String '                           '--- In counsellor mode, partial words are overwritten by zeros

                Dim VintNGap As Integer '                           '--- number of fill in present

                Dim vVPComp As New clsVPComposeFormat '                  '--- format of the template to be composed
                Dim vGapWizard As clsVP.menuGapWizard '           '--- gap wizard to be applied in vp.Compose
                Dim vintTransSent As Integer '                      '--- index sentence entry of the left win to show the choice list

                'variables for counsellor mode
                Dim vintSentIndex As Integer '                      '--- virtual index of sentence
                Dim vshoCounselMode As Short
                Dim vintLenText As Integer '                        '--- length of mstrSin

                ' Works on local copies of the masks, so the counsellor rewrites below never
                ' change the masks stored in vHalf.
                vstrVocMx = .mstrVocMx '                        '--- copy <mstrVoc> to local variable
                vstrSentMx = .mstrSentMx '                      '--- sentences of this ct
                ' Integer.MaxValue means that no next sentence has been found yet. The loop below
                ' replaces it with the first unrevealed sentence index, and it stays MaxValue if
                ' there is none.
                If veintWin = meintWinOfCT(1) Then
                    mControlBlock.mintNextSentQ = Integer.MaxValue
                Else
                    mControlBlock.mintNextSentA = Integer.MaxValue
                End If
                vintNSentRead = 0
                ' Only word blocks get their sentence mask rewritten. For other blocks vstrSentMx
                ' is passed on unchanged and vintNSentRead stays 0.
                If .meintBlock = clsAbf.menuBlock.Wrd Then
                    ' The counsellor mode is taken from one of two display options, picked by
                    ' mblnHasCont1. Mode 0 hides all sentences, mode 1 shows only those up to
                    ' mintShowTillSent, and mode 2 marks the unread ones with "4".
                    vshoCounselMode = IIfSho(gUnitOpt.mblnHasCont1, gOptionsOpt.mshoDispSentGap, gOptionsOpt.mshoDispSentAbf)
                    ' The loop runs only when mintShowTillSent lies inside the mask. A negative
                    ' value, or one at or past its length, leaves the count at 0 and both next
                    ' indices at MaxValue. Mid$ is 1-based, so the scan covers the characters
                    ' after the first mintShowTillSent. Example: mask "0110" with mintShowTillSent
                    ' = 1 scans positions 2 to 4, counts 2 non-zero entries and records 2 as the
                    ' next sentence.
                    If .mintShowTillSent >= 0 And .mintShowTillSent < Len(vstrSentMx) Then
                        For vintSentIndex = .mintShowTillSent + 1 To Len(vstrSentMx)
                            If Not Mid$(vstrSentMx, vintSentIndex, 1) = "0" Then
                                ' Only the first non-zero entry is recorded, because the MaxValue
                                ' test fails once the index is set. The window decides whether the
                                ' QU or the AN index is written.
                                If veintWin = meintWinOfCT(1) And mControlBlock.mintNextSentQ = Integer.MaxValue Then
                                    mControlBlock.mintNextSentQ = vintSentIndex
                                End If
                                If veintWin = meintWinOfCT(2) And mControlBlock.mintNextSentA = Integer.MaxValue Then
                                    mControlBlock.mintNextSentA = vintSentIndex
                                End If
                                vintNSentRead = vintNSentRead + 1
                                ' In mode 2 each counted entry is overwritten with "4", in the
                                ' local copy only.
                                If vshoCounselMode = 2 Then '--- delete cont gap
                                    Mid$(vstrSentMx, vintSentIndex, 1) = "4"
                                End If
                            End If
                        Next vintSentIndex
                    End If

                    Select Case vshoCounselMode
                        Case 0  '--- 0 = not signed
                            ' Mode 0 keeps the mask length but zeroes every entry, so no sentence
                            ' is shown. An empty mask stays empty.
                            If Len(vstrSentMx) > 0 Then vstrSentMx = StrDup(Len(vstrSentMx), "0") Else vstrSentMx = ""
                        Case 1  '--- 1 = show all gaps
                            ' Mode 1 keeps the first mintShowTillSent entries and zeroes the rest;
                            ' for example "1111" with mintShowTillSent = 2 becomes "1100". Outside
                            ' that range the mask is kept as it is.
                            vintLenText = .mintShowTillSent
                            If vintLenText >= 0 And vintLenText < Len(vstrSentMx) Then vstrSentMx = Strings.Left(vstrSentMx, vintLenText) & StrDup(Len(vstrSentMx) - vintLenText, "0")
                        ' Mode 2 needs no change here, because the loop above already rewrote the
                        ' unread entries.
                        Case 2  '--- 2 = delete continued gaps
                    End Select
                End If

                '--- show or hide text in temporary variables to disable/enable print, don't change <mshoPri..mshoNPri(ct)>  
                If veintWin = meintWinOfCT(1) Then
                    ' The number of unread sentences goes to the control block. The answer side
                    ' also gets the answer visibility.
                    mControlBlock.EnableSentQ(vintNSentRead)
                Else
                    mControlBlock.EnableSentA(vintNSentRead, mblnAnswerVisible)
                End If

                '--- import text to VP 
                Dim vblnHideVoc As Boolean = IIfBln(veintCT = genuCT.QU, gUnitOpt.mblnHideTextQU, gUnitOpt.mblnHideTextAN)
                ' The compose format is rebuilt on every call. It holds the main line from the
                ' entry and both masks, the additional line, the media line with per-side IPA, and
                ' the media style.
                vVPComp.Clear()
                vVPComp.SetLinMainForTrain(mVP(veintCT).VEntry, vstrVocMx, vstrSentMx)
                vVPComp.SetLinAddForTrain()
                vVPComp.SetLinMediaForTrain(gUnitOpt.mblnHapiUse, IIfBln(veintCT = genuCT.QU, gUnitOpt.mblnShowIPAQU, gUnitOpt.mblnShowIPAAN), gOptionsOpt.mblnShowMedSymbolAud Or vblnHideVoc)
                vVPComp.SetMedStyle(True, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")

                ' Translation content outside dictation gets empty block gaps and no gap wizard.
                ' Its fill-ins come from FillInForTranslation on the first AN pass.
                If vHalf.meintCont = clsAbf.menuCont.Translation And Not meintExactTrainType = menuExactTrainType.Dictation Then
                    vVPComp.SetGapStyle(False, True, clsVP.menuGapCont.Empty, clsVP.menuGapStyle.Block, "", "")
                    mVP(veintCT).Compose(genuCT.Irrelevant, vVPComp, clsVP.menuGapWizard.DontUse, vintNSentRead, vHalf.meintCont, vblnHideVoc)
                    ' Both matrices are derived in the first AN pass. They read the masks held in
                    ' mHalfQU and mHalfAN, not the counsellor-masked local copies, so both halves
                    ' must be loaded by then.
                    If veintCT = genuCT.AN And vblnFirstTime Then
                        mHalfQU.mstrTransMx = mVP(genuCT.QU).VEntry.TransMatrix(mHalfQU.mstrVocMx, mHalfQU.mstrSentMx)
                        mHalfAN.mstrTransMx = mVP(genuCT.AN).VEntry.TransMatrix(mHalfAN.mstrVocMx, mHalfAN.mstrSentMx)
                        ' Twin rating under genuTT.Train builds the index first and passes it
                        ' together with the question's language, matrix, entry and
                        ' mAbfCur.mintVocID. Otherwise zeros, Nothing and empty strings are passed
                        ' in their place.
                        If gUnitOpt.meintTrainType = genuTT.Train And gOptionsOpt.mblnRateTwins Then
                            '--- indexing under genuTT.Train
                            CreateIndex()
                            mVP(veintCT).FillInForTranslation(mHalfAN.mshoLang, mHalfAN.mstrTransMx, gVF, mAbfCur.mintVocID, mHalfQU.mshoLang, mIndex, mstrIndexPathFile, mVP(genuCT.QU).VEntry, mHalfQU.mstrTransMx)
                        Else
                            mVP(veintCT).FillInForTranslation(mHalfAN.mshoLang, mHalfAN.mstrTransMx, gVF, 0, 0, Nothing, "", Nothing, "")
                        End If
                        ' The flag stays set. It halves the Super fade-out in PrintVoc and is
                        ' passed negated to the choice layout in ShowChoice.
                        mblnTransTask = True

                    End If

                Else
                    ' The question shows the current entry in each gap, and the answer shows the
                    ' solution.
                    If veintCT = genuCT.QU Then
                        vVPComp.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
                    Else
                        vVPComp.SetGapStyle(True, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.Block, "", "")
                    End If

                    ' Fill-ins are created only on the first QU pass. Every other pass, including
                    ' each AN pass, reuses the existing fill-ins.
                    vGapWizard = clsVP.menuGapWizard.UseFillIns
                    If veintCT = genuCT.QU And vblnFirstTime Then
                        vGapWizard = clsVP.menuGapWizard.CreateFillIns
                    End If

                    mVP(veintCT).Compose(veintCT, vVPComp, vGapWizard, vintNSentRead, vHalf.meintCont, vblnHideVoc)
                End If

                ' Counts the pre-print entries of type SymbolInf. This count enables or disables
                ' the info display of the window.
                VintNGap = 0
                For vintTransSent = 1 To mVP(veintCT).mintNPrePrin
                    If mVP(veintCT).mPrePrin(vintTransSent).meintCont = clsVP.menuCont.SymbolInf Then
                        VintNGap = VintNGap + 1
                    End If
                Next vintTransSent
                '--- show or hide text in temporary variables to disable/enable print, don't change <mshoPri..mshoNPri(ct)>  
                If veintWin = meintWinOfCT(1) Then
                    mControlBlock.EnableInfoQ(VintNGap)
                Else
                    mControlBlock.EnableInfoA(VintNGap, mblnAnswerVisible)
                End If
                ControlVis() '--- Enable the print of new text, revealment disables print

                ' A fresh question clears both the active and the last active fill-in, so the next
                ' FillInFocus has no gap text to save.
                If veintCT = genuCT.QU And vblnFirstTime Then
                    mActiveFillIn = Nothing
                    mLastActiveFillIn = mActiveFillIn
                End If

            End With

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    '##################################################################################################
    '### PrintVoc: Paint the pic object with the text of the given CT #################################
    '##################################################################################################
    Private Sub PrintVoc(ByVal veintCT As genuCT, ByVal vblnDisallowFade As Boolean, Optional ByVal vblnFadeOut As Boolean = False)
        ' Repaints the picture box of one content type, either at once or through mFader.
        Try
            Dim vshoPic As Short
            Dim vsngTime As Single

            ' The picture index for the content type is kept within 0 to 3 before it indexes
            ' picText and mblnPicTextClear.
            vshoPic = MinMaxSho(mshoPicOfCT(veintCT), 0, 3)
            ' Resets the clear flag that ShowChoice and FillInFocus set when they blank a picture.
            mblnPicTextClear(vshoPic) = False

            ' A fade is used only in Super mode and only when the caller allows it. The time is
            ' msngSuperTime(3), halved on the fade-out of a translation task when the question is
            ' kept; for example 2 s becomes 1 s.
            If vblnDisallowFade Or Not meintExactTrainType = menuExactTrainType.Super Then
                vsngTime = 0
            Else
                vsngTime = gUnitOpt.msngSuperTime(3)
                If vblnFadeOut And mblnTransTask And gUnitOpt.mblnSuperKeepQu Then vsngTime = vsngTime / 2
            End If

            ' With a zero time the box is repainted through Invalidate, which only queues a paint.
            ' Callers that need the result at once, such as the scroll loop in FillInFocus, follow
            ' with Refresh.
            If vsngTime > 0 Then
                mFader.AddFade(picText(vshoPic), vsngTime, vblnFadeOut)
            Else
                picText(vshoPic).Invalidate()
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Moves on to the next item when the time scheduled for mintSuperIndex has passed, or when
    ''' more than 120 s have gone by since the Super start. The timer is stopped before AskNextVoc,
    ''' so no further tick arrives unless it is enabled again.
    ''' </summary>
    Private Sub tmrSuper_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSuper.Tick
        Dim vtspSuperDate As TimeSpan
        Dim vdtmNow As Date

        vdtmNow = Now
        vtspSuperDate = vdtmNow.Subtract(mdtmNextSuperDate(mintSuperIndex))
        If vtspSuperDate.TotalSeconds > 0 Or Now.Subtract(mdtmSuperStartDate).TotalSeconds > 120 Then
            tmrSuper.Enabled = False
            AskNextVoc()
        End If
    End Sub

    '##################################################################################################
    '###  FillInFocus: Make current selection, bring the granade to the centre of the screen ##############
    '##################################################################################################
    Private Sub FillInFocus(ByVal vIFillIn As clsFillIn)
        ' Moves the focus to vIFillIn, or to no gap when it is Nothing. It saves the gap being
        ' left, places rtfInput or the choice list, scrolls the windows to the new gap, then loads
        ' the gap's text and its rating display.
        Try
            Dim vblnHelp As Boolean
            Dim vintVsbPos As Integer '                         '--- [Ln] value of the new vsb position, to be applied to a VScrollbar object
            Dim vsngProgr As Single '                          '--- [%] progression of scroll 0% = first, 100% = last call of this function
            Dim vshoPic As Short
            Dim vblnEnableRTF As Boolean '      '--- <rtfInput> is enabled
            Dim vintScaleAdd As Integer '                             '--- [cm] extra spaces at left win margin
            Dim vsngStartTime As Single  '                  '--- [s] start time for Vsb Scroll in smooth mode
            Dim vintCT As Integer
            Dim vintPos As Integer
            Dim vstr As String
            Dim vstrCurrent As String
            Dim vintLang As Integer
            Dim vstrSpChMark As String
            Dim vIFillInOld As clsFillIn

            '--- store original contents of the rtfoutput line
            If rtfInput.Visible And Not IsNothing(mActiveFillIn) Then
                mRTF.FromControl(rtfInput, gVF.Stys)
                vstrCurrent = mRTF.ToVocFormat(gVF.Stys, False, False, False)
                If mActiveFillIn.mstrCurrent <> vstrCurrent Then
                    mActiveFillIn.mstrCurrent = vstrCurrent
                    CalcVP(genuCT.QU, False, -1, False)
                End If
            End If

            ' All four focus ranges are reset before the new ranges are computed.
            For vintCT = 1 To 4
                mFillInFocusOfCT(vintCT).Initialize()
            Next vintCT

            vblnEnableRTF = False
            vIFillInOld = mActiveFillIn
            mActiveFillIn = Nothing

            ' While the drag picture is visible, the choice state is left alone. Otherwise the
            ' active choice is reset, and the choice picture is blanked unless the new gap is a
            ' multiple or large choice.
            If Not picDrag.Visible Then
                mintActiveMChoice = 0

                '--- deactivation of any MCPicture holds if the focus is given to a edit or drag line
                If IsNothing(vIFillIn) OrElse Not vIFillIn.meintType = clsFillIn.menuType.MultipleChoice And Not vIFillIn.meintType = clsFillIn.menuType.LargeChoice Then
                    If picText(mshoPicMC).Visible Then
                        mblnPicTextClear(mshoPicMC) = True
                        picText(mshoPicMC).Invalidate()
                    End If
                End If
            End If

            If IsNothing(vIFillIn) Then
                ' With no target gap, rtfInput stays as it is only when it already sits at the
                ' translation position and that position is set. Any other placement, or an unset
                ' position of -1/-1, hides it.
                If rtfInput.Left <> mintRtfTransL_Px Or rtfInput.Top <> mintRtfTransT_Px Or (mintRtfTransL_Px = -1 And mintRtfTransT_Px = -1) Then
                    rtfInput.Visible = False '--- reset visibility before reassignment
                    vblnEnableRTF = False
                Else
                    vblnEnableRTF = rtfInput.Visible
                End If
                mActiveFillIn = Nothing

            Else
                ' A translation gap always uses the fixed translation box. The box is moved and
                ' recoloured only when it is not there yet.
                If vIFillIn.meintType = clsFillIn.menuType.Translation Then
                    If rtfInput.Left <> mintRtfTransL_Px Or rtfInput.Top <> mintRtfTransT_Px Then
                        rtfInput.Visible = False    ' reset visibility before reassignment
                        rtfInput.SetBounds(mintRtfTransL_Px, mintRtfTransT_Px, mintRtfTransW_Px, mintRtfTransH_Px)
                        SetRtfBackColor()
                    End If
                    vblnEnableRTF = True
                    mActiveFillIn = vIFillIn
                    mLastActiveFillIn = mActiveFillIn
                Else
                    ' Other gaps hide rtfInput and compute the range that scrolls the gap into
                    ' view in the question, and in the answer when it is shown.
                    rtfInput.Visible = False
                    mFillInFocusOfCT(genuCT.QU).CalcRange(mVP(genuCT.QU), vIFillIn, mintInsetY_Px(mshoPicQU), mintActiveMChoice)
                    If mblnAnswerVisible Then mFillInFocusOfCT(genuCT.AN).CalcRange(mVP(genuCT.AN), vIFillIn, mintInsetY_Px(mshoPicAN), mintActiveMChoice)

                    With vIFillIn
                        Select Case .meintType
                            Case clsFillIn.menuType.Input
                                '--- locate rtfImput at the currently active position
                                mFillInFocusOfCT(genuCT.QU).SetRtfBounds(rtfInput, mintInsetX_Px(mshoPicQU), mintInsetY_Px(mshoPicQU))
                                rtfInput.BackColor = gColors(clsColors.menuType.GapCurRTF)
                                vblnEnableRTF = True
                                mActiveFillIn = vIFillIn
                                mLastActiveFillIn = mActiveFillIn

                            Case clsFillIn.menuType.MultipleChoice, clsFillIn.menuType.LargeChoice
                                '--- color at the focus point has been determined in CalcVP()
                                mActiveFillIn = vIFillIn
                                mLastActiveFillIn = mActiveFillIn
                                ' Both texts are repainted without fade, so the new focus colour
                                ' appears at once.
                                PrintVoc(genuCT.QU, True)
                                If mblnAnswerVisible Then PrintVoc(genuCT.AN, True)
                        End Select
                    End With

                    ' ShowChoice builds and lays out the list. The active choice is then taken
                    ' from the gap's current choice, in place of the value ShowChoice set.
                    If (vIFillIn.meintType = clsFillIn.menuType.MultipleChoice Or vIFillIn.meintType = clsFillIn.menuType.LargeChoice) And Not picDrag.Visible Then
                        ShowChoice(mVP(genuCT.QU).FillIns, vIFillIn)
                        picText(mshoPicMC).Visible = True
                        mintActiveMChoice = vIFillIn.mintCurChoice
                        mFillInFocusOfCT(genuCT.MC).ResetCurVsbIfMaxChanged()
                    End If

                    ' The choice list gets a scroll range only when a choice is selected.
                    If (mintActiveMChoice > 0) And Not picDrag.Visible Then
                        mFillInFocusOfCT(genuCT.MC).CalcRange(mVP(genuCT.MC), vIFillIn, mintInsetY_Px(mshoPicMC), mintActiveMChoice)
                    End If
                End If
            End If

            ' Counts seconds since midnight. If the clock passes midnight during the loop, the
            ' current time falls below the start, the first test fails and the progress jumps to
            ' 1, which ends the scroll.
            vsngStartTime = CSng(Now.TimeOfDay.TotalSeconds)
            Do
                ' Progress rises linearly from 0 to 1 over msngSlowScrollTime. A zero time, or a
                ' time already elapsed, gives 1 at once.
                If gOptionsOpt.msngSlowScrollTime > 0 And CSng(Now.TimeOfDay.TotalSeconds) >= vsngStartTime And CSng(Now.TimeOfDay.TotalSeconds) < vsngStartTime + gOptionsOpt.msngSlowScrollTime Then
                    vsngProgr = MinMaxSng((CSng(Now.TimeOfDay.TotalSeconds) - vsngStartTime) / gOptionsOpt.msngSlowScrollTime, 0, 1)
                Else
                    vsngProgr = 1
                End If

                ' When no window needs to move, the loop ends after a single pass.
                If Not (mFillInFocusOfCT(genuCT.QU).MoveVsb Or mFillInFocusOfCT(genuCT.AN).MoveVsb Or mFillInFocusOfCT(3).MoveVsb Or mFillInFocusOfCT(genuCT.MC).MoveVsb) Then
                    vsngProgr = 1
                End If
                '--- Slow Out
                vsngProgr = 0.5 - System.Math.Cos(3.141592653589 * vsngProgr) / 2
                ' The pi constant is truncated, so the cosine of the full value is not exactly -1
                ' and the result falls just short of 1. Snapping it to 1 lets the Loop While end.
                If vsngProgr > 0.999 Then vsngProgr = 1

                For vintCT = 1 To 4
                    vshoPic = mshoPicOfCT(vintCT)
                    If IsNothing(vIFillIn) Then
                        vblnHelp = False
                    Else
                        vblnHelp = vIFillIn.meintType = clsFillIn.menuType.MultipleChoice Or vIFillIn.meintType = clsFillIn.menuType.LargeChoice
                    End If

                    '--- new position of the VSb: 0 = first position, 100 = last position
                    If vintCT = 1 Or (vintCT = 2 And mblnAnswerVisible And picText(mshoPicAN).Visible) Or (vintCT = 4 And vblnHelp And Not picDrag.Visible) Then
                        ' mintChangingVsb is raised around the programmatic assignment and lowered
                        ' after it, so it stays balanced. The repaint is skipped when the value
                        ' did not change. Refresh paints synchronously, because the loop does not
                        ' return to the message loop between steps.
                        mintChangingVsb = mintChangingVsb + 1
                        vintVsbPos = mFillInFocusOfCT(vintCT).VsbMoveValue(vsngProgr)
                        If vsbText(vshoPic).Value <> vintVsbPos Then
                            vsbText(vshoPic).Value = vintVsbPos
                            PrintVoc(vintCT, True)
                            picText(vshoPic).Refresh()
                        End If
                        mintChangingVsb = mintChangingVsb - 1
                    End If
                Next vintCT

            Loop While Not vsngProgr = 1

            ' The input box is loaded for a translation or input gap, or for no gap while the
            ' translation box stays in place and visible. It is never loaded in Oral mode.
            If vblnEnableRTF And Not meintExactTrainType = menuExactTrainType.Oral Then
                If IsNothing(vIFillIn) Then
                    vstr = ""
                Else
                    vstr = vIFillIn.mstrCurrent
                End If
                '--- delete any stys at begin which contains only space
                If StrBeginsWith(vstr, "[sty ") Then
                    vintPos = InStr(vstr, "]")
                    If vintPos > 0 AndAlso Mid$(vstr, vintPos + 1) = " " Then _
                        vstr = Strings.Left(vstr, vintPos)
                End If
                If vstr = " " Then vstr = ""

                ' Without a gap, the language and the extra left margin default to 0.
                If IsNothing(vIFillIn) Then
                    vintScaleAdd = 0
                    vintLang = 0
                Else
                    vintScaleAdd = vIFillIn.mintScaleAddOfCT(1)
                    vintLang = vIFillIn.mintLang
                End If
                mRTF.FromVocFormat(vstr, gVF.PreStyOfLang(vintLang, True), True, False, gVF.Stys)
                ' Spelling marks and the language's main character set are used only outside exams
                ' and with an active gap. Otherwise empty marks and character set 0 are passed.
                If Not ExamIsRunning() And Not mActiveFillIn Is Nothing Then
                    vstrSpChMark = mActiveFillIn.mstrSpChMark
                    mRTF.ToControl(rtfInput, -1, vintScaleAdd, vstrSpChMark, gVF.Stys, gVF.MainCS(mActiveFillIn.mintLang), gColors, False)
                Else
                    vstrSpChMark = ""
                    mRTF.ToControl(rtfInput, -1, vintScaleAdd, vstrSpChMark, gVF.Stys, 0, gColors, False)
                End If
                ' A solved gap shows its spelling check and percentage at once. An unsolved one
                ' hides the percentage.
                If Not IsNothing(mActiveFillIn) AndAlso mActiveFillIn.mblnSolved Then
                    ShowSpellCheck()
                Else
                    mblnPerCentActive = False
                    ShowPercent()
                End If

                ' In Super mode rtfInput is neither shown nor given the focus, so it keeps its
                ' previous state.
                If Not meintExactTrainType = menuExactTrainType.Super Then
                    rtfInput.Visible = True : rtfInput.Enabled = True
                    SecureSetFocus(rtfInput)
                End If

                If rtfInput.Left <> mintRtfTransL_Px Or rtfInput.Top <> mintRtfTransT_Px Then PrintVoc(genuCT.QU, True)

            Else
                ' Without text input, the percentage is shown for a solved gap; in Oral mode only
                ' once that gap has a fate. The focus then goes to the first picture box.
                If Not IsNothing(mActiveFillIn) AndAlso (mActiveFillIn.mblnSolved And (Not meintExactTrainType = menuExactTrainType.Oral Or mActiveFillIn.mshoFate <> 0)) Then
                    mblnPerCentActive = True
                    ShowPercent()
                Else
                    mblnPerCentActive = False
                    ShowPercent()
                End If

                SecureSetFocus(picText(0))

            End If

            '### Special Char Panel ############
            mmuSelStyle.Visible = vblnEnableRTF And Not meintExactTrainType = menuExactTrainType.Oral And Not meintExactTrainType = menuExactTrainType.Super
            picSpecialChar.Visible = vblnEnableRTF And Not meintExactTrainType = menuExactTrainType.Oral And Not meintExactTrainType = menuExactTrainType.Super And Not mSpecialChar.Empty

            ' In dictation with the answer hidden, the gap's media play only when the focus lands
            ' on a different gap. Object.Equals treats two Nothing values as equal, so refocusing
            ' the same gap or leaving all gaps plays nothing.
            If meintExactTrainType = menuExactTrainType.Dictation And Not mblnAnswerVisible AndAlso Not Object.Equals(mActiveFillIn, vIFillInOld) AndAlso Not IsNothing(mActiveFillIn) Then
                clsMedia.PlayCall(gVF, mVP(genuCT.QU), mHalfQU.mshoLang, genuCT.QU, genuMTView.Unknown, mVP(genuCT.QU).VEntry.VMedsOfSignature(mActiveFillIn.mVMedsSignature), True, False, False)
            End If
            vIFillInOld = Nothing

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    '############################################################################################################
    '### ShowChoice: build the vVPFillIn object, calc layout, expand to full pic size, create the vsb text control
    '############################################################################################################
    Private Sub ShowChoice(ByVal vFillIns As clsFillIns, ByVal vIFillIn As clsFillIn)
        ' Shows the choices of vIFillIn as a keyed list in the choice picture. It reuses the clsVP
        ' composing and layout with a markup entry built here.
        Try
            Dim vintChoice As Integer
            Dim vintI As Integer
            Dim vVPComp As New clsVPComposeFormat
            Dim vshoPic As Short
            Dim vstrSep As String '                                 '--- the comma, or, if the MC-VP pic is high and small, a new line
            Dim vintScaleAdd As Integer
            Dim vstr As System.Text.StringBuilder

            vshoPic = mshoPicMC
            '--- If LargeChoice is made by the conslisto, .mintChoiceMin and .mintChoiceMax are already different without limitation
            If vIFillIn.mintChoiceMin <= 0 Or vIFillIn.mintChoiceMax <= 0 Or vFillIns.mintNFillChoice < vIFillIn.mintChoiceMax Then

                mVP(genuCT.MC).VEntry = New clsVEntry(vIFillIn.mintLang, "", False, False, False, False, Nothing, -1, False, "")
                mVP(genuCT.MC).mintNPrin = 0
                mblnPicTextClear(mshoPicMC) = True
                picText(mshoPicMC).Invalidate()
                Exit Sub
            End If

            ' Builds one entry with one word block, holding a line per choice: a separator with
            ' the key and a non-breaking space, then the choice text as a gap. The key counter
            ' starts at 1 whatever the first choice index is, so choices 3 to 5 get the first
            ' three characters of mstrKEY_CHOICE. If the minimum exceeds the maximum, no lines are
            ' added.
            vstr = New System.Text.StringBuilder
            vintI = 0
            vstr.Append(vbCrLf & "[ent]")
            vstr.Append(vbCrLf & " [wrd]")
            For vintChoice = vIFillIn.mintChoiceMin To vIFillIn.mintChoiceMax
                vintI = vintI + 1
                vstr.Append(vbCrLf & "  [lin.f]")
                '--- begin sep
                vstr.Append("[sep]")
                vstr.Append(Mid$(mstrKEY_CHOICE, vintI, 1) & "." & ChrW(160))
                vstr.Append("[/sep]")

                '--- begin gap
                vstr.Append("[gap]")

                vstr.Append(vFillIns.mFillChoice(vintChoice).mstrText)

                '--- txt
                vstr.Append("[/gap]")
                '--- end of linMain
                vstr.Append("[/lin]")
            Next vintChoice
            vstr.Append(vbCrLf & " [/wrd]")
            vstr.Append(vbCrLf & "[/ent]")
            mVP(genuCT.MC).VEntry = New clsVEntry(vIFillIn.mintLang, vstr.ToString, False, False, False, False, Nothing, -1, False, "")

            mVP(genuCT.MC).FillIns = vFillIns '                   '--- to make CiL changes active

            ' A picture taller than it is wide lists the choices one per line. Otherwise they are
            ' separated by three spaces.
            vstrSep = IIfStr(picText(mshoPicMC).Width < picText(mshoPicMC).Height, vbCrLf, "   ")

            vVPComp.Clear()
            vVPComp.mLinMain.SetValues(False, "", "", "")
            vVPComp.mLinMain.AddType(False, False, True, clsVPComposeFormat.ExistingSep(), vstrSep & clsVPComposeFormat.ExistingSep(), "", 1, 1000000)
            vVPComp.SetGapStyle(True, False, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.Block, "", "")
            vVPComp.SetMedStyle(False, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")

            mVP(genuCT.MC).Compose(genuCT.MC, vVPComp, clsVP.menuGapWizard.DontUse, 0, clsAbf.menuCont.Translation, False)
            vintScaleAdd = vIFillIn.mintScaleAddOfCT(1)
            Using vGraphics As System.Drawing.Graphics = picText(vshoPic).CreateGraphics
                ' Layout uses the client area minus the inset on both sides. The Graphics object
                ' is disposed by Using when the block ends.
                mVP(genuCT.MC).Layout(vGraphics, genuCT.MC, picText(vshoPic).ClientRectangle.Width - 2 * mintInsetX_Px(vshoPic), picText(vshoPic).ClientRectangle.Height - 2 * mintInsetY_Px(vshoPic), mshoScAlX(genuCT.MC), mshoScAlY(genuCT.MC), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, 1, Not mblnTransTask, False, gColors, 1, 1)
            End Using
            ' The active choice is clamped to the range 0 to the list's line count. FillInFocus
            ' scrolls the list only for a value above 0.
            mintActiveMChoice = MinMaxInt(vIFillIn.mintCurChoice, 0, mVP(genuCT.MC).VEntry.mintNVLin)
            mVP(genuCT.MC).MakeVsbText(Me.vsbText(mshoPicMC), 0)
            PrintVoc(genuCT.MC, False)

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    '################################################################################
    '### ShowSpellCheck: Read text in rtf, make spell checking, paint crrection sign
    '################################################################################
    Private Sub ShowSpellCheck()
        ' Rates the text typed in rtfInput for an active input or translation gap, marks its
        ' spelling in the box and shows the percentage. For other gap types only the guard flag is
        ' set and cleared.
        Try
            Dim vintXPos As Integer
            Dim vintSelL As Integer
            Dim vintSelB As Integer
            Dim vstrX As String
            Dim vsngPercent As Single

            ' Re-entry guard. A second call made while a check is running returns at once. The
            ' flag is cleared at the end of the Try block or in the Catch block.
            If mblnShowSpChEngaged Then Exit Sub
            mblnShowSpChEngaged = True

            If Not IsNothing(mActiveFillIn) Then
                Select Case mActiveFillIn.meintType
                    Case clsFillIn.menuType.Input, clsFillIn.menuType.Translation

                        ' The selection is saved before the box is reloaded, so it can be put back
                        ' afterwards.
                        vintSelL = rtfInput.SelectionStart
                        vintSelB = rtfInput.SelectionLength
                        mRTF.FromControl(rtfInput, gVF.Stys)
                        vstrX = mRTF.mstrText
                        vsngPercent = mSpelling.Check(vstrX, mVP(genuCT.QU).FillIns, mActiveFillIn, gVF.mstrLang(mActiveFillIn.mintLang), gVF.mshoMainCS(mActiveFillIn.mintLang), gVF.Stys, gOptionsOpt)

                        ' Only a gap without a rating (negative mshoPerc) takes the new
                        ' percentage. A negative check result becomes 101, and other results are
                        ' rounded half up, so 79.5 gives 80. FillInFate is called only when the
                        ' gap has no fate yet, and it keeps this percentage because mshoPerc is no
                        ' longer negative.
                        If mActiveFillIn.mshoPerc < 0 Then
                            mActiveFillIn.mshoPerc = IIfSho(vsngPercent < 0, 101, Int(vsngPercent + 0.5))
                            mActiveFillIn.mblnPercByHAPI = False
                            If mActiveFillIn.mshoFate = 0 Then FillInFate(mVP(genuCT.QU).FillIns, mActiveFillIn, False)
                        End If

                        ' The box is reloaded with the gap's spelling marks.
                        mRTF.ToControl(rtfInput, 0, mActiveFillIn.mintScaleAddOfCT(genuCT.QU), mActiveFillIn.mstrSpChMark, gVF.Stys, gVF.MainCS(mActiveFillIn.mintLang), gColors, False)

                        ' A visible box gets its selection and focus back. A hidden one selects
                        ' the first "x" in mstrSpChMark. InStr counts from 1 while SelectionStart
                        ' counts from 0, so an "x" in third place gives start 2 and length 1.
                        If rtfInput.Visible Then
                            rtfInput.SelectionStart = vintSelL
                            rtfInput.SelectionLength = MaxInt(vintSelB, 0)
                            rtfInput.Refresh()
                            SecureSetFocus(rtfInput)
                        Else
                            vintXPos = InStr(mActiveFillIn.mstrSpChMark, "x")
                            If vintXPos > 0 Then
                                rtfInput.SelectionStart = vintXPos - 1
                                rtfInput.SelectionLength = 1
                            Else : rtfInput.SelectionStart = vintSelL 'not ActRTF
                                rtfInput.SelectionLength = MaxInt(vintSelB, 0)
                            End If
                            rtfInput.Refresh()
                        End If
                        mblnPerCentActive = True
                        ShowPercent()
                End Select
            End If

            mblnShowSpChEngaged = False

        Catch ex As Exception
            mblnShowSpChEngaged = False
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    '####################################################################################################
    '### FillInFate: Determine the current value of mshoPerc, determine the current FillIn Fate
    '####################################################################################################
    Private Sub FillInFate(ByVal vFillIns As clsFillIns, ByVal vIFillIn As clsFillIn, ByVal vblnPercCanBeNegative As Boolean)
        ' Fills in mshoPerc where it is still missing and derives mshoFate from it as 1 or -1.
        Try
            Dim vsngPercent As Single
            With vIFillIn
                Select Case .meintType
                    Case clsFillIn.menuType.Input, clsFillIn.menuType.Translation
                        '--- Derzeit wird hier immer nur der Percentwert angepasst, der aus HandAuswertung oder aus Genuity kommt.
                        '    Dieser wird überschrieben, wenn eingegeben wird und zwischendurch eine Handauswertung kommt.
                        '    Verbesserung: Mehrere (2 bis 4) Einzelauswertungen vorsehen, ein Mix sehr gut unsV., die Mehrfachauswertung mit Teilzeichenfolgen vorsehen.
                        If .mshoPerc < 0 Then
                            vsngPercent = mSpelling.Check(.mstrCurrent, vFillIns, vIFillIn, gVF.mstrLang(vIFillIn.mintLang), gVF.mshoMainCS(vIFillIn.mintLang), gVF.Stys, gOptionsOpt)
                            '--- .mshoPerc >= 0 -> "disGap" and .mshoPerc < 0 -> disSolved, abs(.mshoPerc) zeigt die Distanz.
                            If vblnPercCanBeNegative Then
                                .mshoPerc = CShort(vsngPercent)
                            Else
                                .mshoPerc = IIfSho(vsngPercent < 0, 101, Int(vsngPercent + 0.5))
                            End If
                            .mblnPercByHAPI = False
                        End If

                        ' The gap gets fate 1 when mshoPerc is not 101 and reaches the user's
                        ' limit, or 80 when no limit is used. For example, 85 passes with no
                        ' limit, while 101 or 79 give -1. Under the default limit, a negative
                        ' percentage also gives -1.
                        If Not .mshoPerc = 101 And (gOptionsOpt.mblnRateLimitUse And .mshoPerc >= gOptionsOpt.mshoRateLimit Or Not gOptionsOpt.mblnRateLimitUse And .mshoPerc >= 80) Then
                            .mshoFate = 1
                        Else
                            .mshoFate = -1
                        End If

                    Case clsFillIn.menuType.MultipleChoice, clsFillIn.menuType.LargeChoice
                        ' A choice gap without a selection gets -1 or 101, depending on
                        ' vblnPercCanBeNegative. Otherwise it gets 100 or 0, from comparing the
                        ' trimmed current and solution texts.
                        If .mintCurChoice <= 0 Then
                            .mshoPerc = IIfSho(vblnPercCanBeNegative, -1, 101)
                        Else
                            .mshoPerc = IIfSho(Trim(.mstrCurrent) = Trim(.mstrSolve), 100, 0)
                        End If
                        .mblnPercByHAPI = False
                        ' The fate changes only for solved gaps: 101, 0 or a negative percentage
                        ' gives -1, and 100 gives 1. Unsolved gaps keep their fate.
                        If .mblnSolved Then .mshoFate = IIfSho(.mshoPerc = 101 Or .mshoPerc <= 0, -1, 1)

                End Select
            End With

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    '################################################################################
    '### CountUnSolved: Count the unsolved fill-ins
    '################################################################################
    Private Sub CountUnSolved()
        ' Both counts are taken from the question's fill-ins; the answer side is not counted.
        Try
            mintUnSolved = mVP(genuCT.QU).FillIns.CountNotSolved
            mintUnFated = mVP(genuCT.QU).FillIns.CountNotFated
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

End Class
