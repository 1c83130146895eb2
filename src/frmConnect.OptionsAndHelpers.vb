Imports Microsoft.DirectX.AudioVideoPlayback

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form
    Private mGraphData As clsGraphData
    '
    '
    Private mintIFS1 As Integer
    Private mshoNPicLoaded As Short
    '
    Private mshoLastLinkFrom As Short
    Private mshoLastLinkTo As Short
    '
    Private mdtmPauseBeginDate As Date
    Private mblnPauseBeginStack As Boolean  'Display Status of timer before in PauseBegin/PauseEnd calls
    Private mblnStopWatchQWasPaused As Boolean
    Private mblnStopWatchQAWasPaused As Boolean
    '
    '
    '
    Private mblnPerCentActive As Boolean 'wird Prozent-Angabe laufen?
    Private mblnLastRecByHAPI As Boolean  'Last record with HAPI?
    '
    Private mintDotWidth_Px As Integer
    Private mintDotHeight_Px As Integer
    '
    Private mblnChangingVsb As Boolean
    '
    Private mblnPicConnectClear As Boolean 'Wird True gesetzt, wenn picConnect mit der Hintergrundfarbe gefüllt werden soll
    Private mblnPicTextClear() As Boolean 'Wird True gesetzt, wenn picText mit der Hintergrundfarbe gefüllt werden soll


#Region " Options "

    Private Sub OptionsSet()
        '-------------------
        f3dControls.BringToFront()
        '
        'Get MinExpPix for stepwise enlargement of fonts
        mintIFS1 = modMain.gFontSizes.IndexOfSize(gVF.Stys.mSty(0).msngSize)
        ' Both limits are font size indices relative to the base style, e.g. base index 5, min 3
        ' and max 9 give -2 and 4, and a norm of 1.
        mintExpMin = gFontSizes.IndexOfSize(gOptionsOpt.msngExpMinCon) - mintIFS1
        mintExpMax = gFontSizes.IndexOfSize(gOptionsOpt.msngExpMaxCon) - mintIFS1

        'When adjustment of the windows size is possible reconsidering the number of fields
        '(mintExpMax - mintExpMin) is likely sensible.
        mintExpNorm = (mintExpMin + mintExpMax) \ 2

        'Alignment
        mshoScAlX(1) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignQCon)
        mshoScAlX(2) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignACon)
        mshoScAlY(1) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignQCon)
        mshoScAlY(2) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignACon)
        '
        InitializeVP()

    End Sub

#End Region

    Private Sub TimeAdd()
        '----------------
        'Dieses Sub summiert die Zeit in den einzelnen Abfragen auf
        Dim dblMaxTimePerAbf_s As Double
        Dim dblEllapsedTime_s As Double
        Dim shoI As Short

        ' The cap is 60 seconds per question on the screen, e.g. 4 questions allow at most 240 s.
        ' Times are stored in 1/100 s, so 240 s over 4 questions adds 6000 to each.
        dblMaxTimePerAbf_s = mshoThisConQu

        ' No questions on this screen means nothing to distribute and avoids a division by zero.
        If dblMaxTimePerAbf_s = 0 Then Exit Sub

        'Connect
        dblEllapsedTime_s = mStopWatchQ.SWTime(0)

        'Make sure that this is within reasonable limits
        dblEllapsedTime_s = MinMaxDbl(dblEllapsedTime_s, 0, 60 * dblMaxTimePerAbf_s)

        'Equally distribute to all abfs in this screen
        For shoI = 1 To mshoThisConQu
            With gAbfs
                .mAbf(mHalf(shoI).mintAbfNum).mintTime += CInt(dblEllapsedTime_s / dblMaxTimePerAbf_s * 100)
            End With
        Next shoI

        'Sequences
        '(1 Abf-Time stored as 1/100 seconds)
        dblEllapsedTime_s = mStopWatchQA.SWTime(0)
        'Make sure that this is within reasonable limits
        dblEllapsedTime_s = MinMaxDbl(dblEllapsedTime_s, 0, 60 * dblMaxTimePerAbf_s)
        'Only global score
        With gUnitOpt
            .mintTimeSum += CInt(dblEllapsedTime_s * 100)
        End With

    End Sub

    Private Sub StartRecording()
        '----------------------
        Dim enuProblemLevel As genuErrorLevel
        '
        Try

            mblnLastRecByHAPI = False
            ' Any previous recording object is disposed before the same temp file is used again.
            If mWavRecording IsNot Nothing Then mWavRecording.Dispose()
            mWavRecording = New clsWavRecording(gUser.mstrPathDataTmp & "RecUnit.tmp", Nothing, 44100, 16, _
             1, clsWavRecording.menuTimerAction.None, clsWavRecording.menuAutoStopAction.None, clsWavRecording.menuOverflowAction.None)
            '
            mWavRecording.StartRecording("", -1)
            '
        Catch ex As Exception
            enuProblemLevel = genuErrorLevel.Medium
            ErrorMsg(enuProblemLevel, ex, gUser.mstrPathDataTmp & "RecUnit.tmp", Ty("Fehler bei der Aufnahme§00228§"))
        End Try


    End Sub

    Private Sub CallShowChapter()
        '--------------------------
        'On F2 goes to different spots in VF depending if in learn mode hand multiple choice (voc),
        'or in connect/view (no voc-specific help possible!)
        Select Case gUnitOpt.meintTrainType
            Case genuTT.View, genuTT.Connect
                gVF.ShowChapter(0, gUnitOpt)
            Case genuTT.MChoice
                gVF.ShowChapter(gAbfs.mAbf(mHalf(1).mintAbfNum).mintVocID, gUnitOpt)
        End Select

    End Sub

    Friend Sub SwitchBoxStat()
        '----------------------
        If mblnChangingVsb Then Exit Sub

        ' If either box or statistics was shown both are hidden, otherwise both are shown; the two
        ' always end up equal.
        gOptionsOpt.mblnShowBox = Not (gOptionsOpt.mblnShowBox Or _
         gOptionsOpt.mblnShowStat)
        'Both (Box and Stat) is switched here. Only one if SHOULD BE the default
        gOptionsOpt.mblnShowStat = gOptionsOpt.mblnShowBox
        'Make sure that these changes are retained for the next sequence
        gOptionsOpt.SaveVT3(clsFile.menuLocation.Personal, gUser)

        RestorePictures()

    End Sub

#Region " Helpers "

    ''' <summary>
    ''' Resets the screen: the clear flags make the next paints blank picConnect and the text boxes.
    ''' </summary>
    Private Sub ToDoShared()
        '--------------------
        mblnPicConnectClear = True
        picConnect.Invalidate()
        lblShpMC(0).Visible = False
        lblShpMC(1).Visible = False
        picAvi.Visible = False
        imgBitmap.Visible = False
        rtfDisplay.Visible = False
        frmMedShow.Clear()
        '
        mControlBlock.DisableInfo()
        mControlBlock.DisableSent()
        '
        For shoI As Short = 1 To gUnitOpt.mshoNConPic
            mblnPicTextClear(shoI) = True
            picText(shoI).Invalidate()
        Next shoI
        '
        ClearVP()

    End Sub

    Private Sub ControlVis()
        '-------------------

        mControlBlock.ShowInfoAndSent(2)
        mControlBlock.ShowRecordAndCursor2()

    End Sub

    Friend Sub Pause()
        '--------------
        PauseBegin()
        gfrmFrame.ShowWithCmdGen(frmPause, genuForm.Pause) 'This Paused is True during this time, too
        PauseEnd()

    End Sub

    Private Sub PauseBegin()
        '------------------
        mblnPauseBeginStack = tmrExam.Enabled 'Timer has possibly been stopped before
        '
        tmrExam.Enabled = False
        '
        mblnStopWatchQWasPaused = mStopWatchQ.SWPaused
        ' Only stopwatches running now are paused, and PauseEnd resumes only those, so one already
        ' paused elsewhere stays paused.
        If mblnStopWatchQWasPaused = False Then
            mStopWatchQ.SWPause()
        End If
        mblnStopWatchQAWasPaused = mStopWatchQA.SWPaused
        If mblnStopWatchQAWasPaused = False Then
            mStopWatchQA.SWPause()
        End If
        '
        mdtmPauseBeginDate = Now

    End Sub

    Private Sub PauseEnd()
        '----------------
        Dim datSpan As System.TimeSpan
        '
        datSpan = Now.Subtract(mdtmPauseBeginDate)
        '
        mdtmLastBreakDate = mdtmLastBreakDate.Add(datSpan)
        ' The pause length is added in whole seconds, rounded by CInt.
        gUnitOpt.ExamOffsetAdd(CInt(datSpan.TotalSeconds))
        '
        tmrExam.Enabled = mblnPauseBeginStack
        If mblnStopWatchQWasPaused = False Then
            mStopWatchQ.SWResume()
        End If
        '
        If mblnStopWatchQAWasPaused = False Then
            mStopWatchQA.SWResume()
        End If


    End Sub

    Private Sub ShowPercent()
        '-------------------
        'If not ShowRemTime then nothing to do
        If mblnPerCentActive = False Then
            mUnitStat.lblPerCent.BackColor = gOptionsOpt.ColOfStatBg
            mUnitStat.lblPerCent.Text = ""
            mUnitStat.ResetPerCentToolTip(ToolTip1)
            Exit Sub
        End If

    End Sub

#End Region


#Region " SaveVT3* "

    Friend Sub SaveVT3UnitLocal()
        '------------------------

        'When having found the correct answer, still learn to use a wrong Tip
        'correctly
        'Cycle through and define
        'Deprecated for ToAsk in Arrays because difficult to adapt
        If gUnitOpt.meintTrainType <> genuTT.View And gUnitOpt.mshoLearnMode <> 1 Then
            ' The current screen's questions are put in front of the queue only for the save, so
            ' they are asked again when the unit is reopened. They are removed afterwards so the
            ' queue in memory is unchanged.
            mToAsk.InsertLeadingEntries(mshoThisConQu)
            For shoI As Short = 1 To mshoThisConQu
                mToAsk(shoI) = mHalf(shoI).mintAbfNum
            Next shoI
            gUnitOpt.SaveVT3(gNotify.Train_mstrSaveUnitPathFile)
            mToAsk.RemoveLeadingEntries(mshoThisConQu)
        Else
            gUnitOpt.SaveVT3(gNotify.Train_mstrSaveUnitPathFile)
        End If
        '
        If gUnitOpt.mblnThisIsTutUnit Then
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
        Else
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
        End If

        '
        gNotify.Train_mdtmSaveUnitDate = Now


    End Sub

#End Region

    Private Function IsCorrectLink(ByVal vintIPic As Integer) As Boolean
        '------------------------------------------------------------
        'For fonetic dictation, don't mark all answers incorrect, try to detect this case:
        'Is the sum string equal? If yes, mark it correct
        Dim blnIsCorr As Boolean

        blnIsCorr = False
        ' Equal values also count as correct when both are 0, i.e. no link was drawn where none
        ' was expected.
        If mshoLinkLR(vintIPic) = mshoCorrectLink(vintIPic) Then
            'check for correct user input
            blnIsCorr = True
        ElseIf mshoLinkLR(vintIPic) > 0 And mshoCorrectLink(vintIPic) > 0 Then
            'if user input in two infoHalfes, details may differ!
            'In this case, mark if sumstrings identical
            If mHalf(mintHalfOfPic(mshoLinkLR(vintIPic))).mstrSumStr = _
             mHalf(mintHalfOfPic(mshoCorrectLink(vintIPic))).mstrSumStr Then
                If Trim$(mHalf(mintHalfOfPic(mshoLinkLR(vintIPic))).mstrSumStr) <> "" Then blnIsCorr = True
            End If
        End If
        IsCorrectLink = blnIsCorr

    End Function


#Region " Connect: Link events"

    Private Sub ConnectMouseMove(ByVal e As MouseEventArgs)
        '------------------------------------------------
        Dim vshoPicNum As Short

        If mshoSolved > 0 Or mblnAbfRunning = False Then Exit Sub
        'keine MouseMove-Events verarbeiten, wenn Search-Martrix eingeblendet
        'oder Learn noch nicht gestartet
        vshoPicNum = CalcTextNum(e.X, e.Y, False)
        If vshoPicNum > 0 Then
            ' A pressed box (positive) is kept; otherwise the hovered box becomes a new negative
            ' start.
            If mshoLinkFrom <= 0 Then
                'Link from set -> Draw it
                mshoLinkFrom = -vshoPicNum
                'mshoLinkTo stays 0
                'draw first dot and link.
                ConnectDraw(True, False)
            ElseIf (mshoLinkFrom > mshoPicAnOffset And vshoPicNum <= mshoPicAnOffset) Or _
            (mshoLinkFrom <= mshoPicAnOffset And vshoPicNum > mshoPicAnOffset) Then
                'Link from and ot set -> Draw it (first dot is automatically drawn)
                mshoLinkTo = -vshoPicNum
                'draw second dot
                'Fix bug from version 1.06
                Using gDot As Graphics = picConnect.CreateGraphics
                    ConnectDrawDot(gDot, 1, Math.Abs(mshoLinkTo), 0, True)
                End Using
                'Draw link if linkTo is set
                mintMouseX_Px = mintDotMidX_Px(1)
                mintMouseY_Px = mintDotMidY_Px(1)
                ConnectDraw(False, True)
            Else
                'Mouse hovers over one textbox -> no link to draw
                mshoLinkTo = 0
                mintMouseX_Px = e.X
                mintMouseY_Px = e.Y
                ConnectDraw(False, True)
            End If
        ElseIf mshoLinkFrom <> 0 Or mshoLinkTo <> 0 Then
            'Mouse moved from one box to no other box -> Finish current line
            mshoLinkFrom = 0
            mshoLinkTo = 0
            ConnectDraw(True, False)
        End If

    End Sub

    Private Sub ConnectMouseDown(ByVal e As MouseEventArgs)
        '-------------------------------------------------
        Dim vshoPicNum As Short

        If mshoSolved > 0 Or mblnAbfRunning = False Then Exit Sub
        vshoPicNum = CalcTextNum(e.X, e.Y, True)
        If vshoPicNum > 0 And e.Button = System.Windows.Forms.MouseButtons.Left Then
            'Second: Set LinkFrom
            ConnectSetLinkFrom(vshoPicNum)
        End If
        'Handle right click first not to lose LinkFrom=0
        If vshoPicNum > 0 And e.Button = System.Windows.Forms.MouseButtons.Right Then
            'Mark correct boxes for one entry
            mshoLinkFrom = vshoPicNum
            mshoLinkTo = 0
            cmdHint_Click(cmdHint, New System.EventArgs())
        End If

    End Sub

    Private Sub ConnectMouseUp(ByVal e As MouseEventArgs)
        '-----------------------------------------------
        Dim vshoPicNum As Short
        Dim shoPos As Short

        If mshoSolved > 0 Or mblnAbfRunning = False Then Exit Sub
        vshoPicNum = CalcTextNum(e.X, e.Y, False)
        If vshoPicNum > 0 And mshoLinkFrom > 0 Then
            ' The link is completed only when released over a box of the other column.
            If (mshoLinkFrom > mshoPicAnOffset And vshoPicNum <= mshoThisConQu) Or _
            (mshoLinkFrom <= mshoThisConQu And vshoPicNum > mshoPicAnOffset) Then
                'Set LinkTo
                mshoLinkTo = Math.Abs(vshoPicNum)
                'Draw lines and dots
                ConnectDraw(True, False)
                'Set linkLR
                ConnectSetLinkTo()
            ElseIf vshoPicNum = mshoLinkFrom Then
                'Set LinkFrom to null
                If mshoLinkFrom <= mshoThisConQu Then
                    mshoLinkLR(mshoLinkFrom) = 0
                Else
                    For shoPos = 1 To mshoThisConQu
                        If mshoLinkLR(shoPos) = mshoLinkFrom Then
                            mshoLinkLR(shoPos) = 0
                        End If
                    Next shoPos
                End If
                mshoLinkFrom = 0
                mshoLinkTo = 0
            Else
                'New linkFrom -> current to -> new
                mshoLinkFrom = -vshoPicNum
                mshoLinkTo = 0
            End If
        End If
        'Fill picConnect-Box with lines
        ShowLinks()

    End Sub


    Private Sub ConnectDraw(ByVal vblnOnlyIfLinkChanged As Boolean, _
    ByVal vblnMouseMove As Boolean)
        '--------------------------
        'Delete both mouse coordinates and connect all user links
        '

        If vblnOnlyIfLinkChanged = True Then If (mshoLinkFrom = mshoLastLinkFrom And mshoLinkTo = mshoLastLinkTo) Then Exit Sub
        'Request to not invalidate if there is no progress

        If vblnMouseMove = False Then
            mintMouseX_Px = 0
            mintMouseY_Px = 0
        End If
        'else stay at last value!

        'Fill PicBoxDr with lines
        mblnPicConnectClear = False
        picConnect.Invalidate()

    End Sub

    Private Sub ConnectDrawDot(ByVal g As Graphics, _
     ByVal vshoIDot As Short, _
     ByVal vshoDotPos As Short, _
     ByVal vshoThisDotType As Short, _
     ByVal vblnCalcDotMidOnly As Boolean)
        '------------------------------------------------------------------------------------
        Dim Col As Color
        Dim lngX As Integer
        Dim lngY As Integer

        '
        If vshoDotPos = 0 Then Exit Sub
        'Calculate CenterPosition of Dot
        'x-Pos is different for left and right pictureBox
        If vshoDotPos > mshoPicAnOffset Then
            'Pic from right column -> place close to its left edge
            lngX = picText(mshoPicAnOffset + 1).Left - mintDotWidth_Px - _
             Pix(2)
            'insert another pix
        Else
            'Pic from left column -> place close to its right
            lngX = picText(1).Left + picText(1).Width + Pix(1)
        End If
        ' Vertically centred on the box, e.g. Top 100, Height 30, dot height 6 gives 112 and a
        ' midpoint of 115.
        lngY = picText(vshoDotPos).Top + (picText(vshoDotPos).Height - _
         mintDotHeight_Px) \ 2

        mintDotMidX_Px(vshoIDot) = lngX + mintDotWidth_Px \ 2
        mintDotMidY_Px(vshoIDot) = lngY + mintDotHeight_Px \ 2

        'Draw dot
        'Return if items must be only CALCULATED
        If vblnCalcDotMidOnly Then Exit Sub

        Col = IIfCol(vshoThisDotType = 1, gColors(clsColors.menuType.ConnectDotMove), gColors(clsColors.menuType.ConnectDotDown))
        ' Dot positions are in form coordinates and are shifted by picConnect's position before
        ' drawing.
        Using brDot As New System.Drawing.SolidBrush(Col)
            g.FillRectangle(brDot, lngX - _
             picConnect.Left, lngY - picConnect.Top, mintDotWidth_Px, mintDotHeight_Px)
        End Using

    End Sub

    Private Sub AskNextVocDisplayHalf(ByVal vintIHalf As Integer)
        '-------------------------------------------------------
        Dim shoIPic As Short

        shoIPic = (mshoPicOfHalf(vintIHalf))
        'Prevent vsbText-Change-Events from activating Halfs again invoking this procedure
        mblnChangingVsb = True
        'For connect, all questions start at the beginning, no matter what the
        'previous Position
        vsbText(shoIPic).Value = 0
        mblnChangingVsb = False
        'In View mode, some halfes (abfNums) must be switched on and off depending on
        'user request
        If gUnitOpt.meintTrainType = genuTT.View And mblnViewNow(vintIHalf) = False Then
            picText(mshoPicOfHalf(vintIHalf)).Visible = False
        End If
        PrintVoc(vintIHalf, shoIPic, False)

        If gUnitOpt.meintTrainType = genuTT.View And mblnViewNow(vintIHalf) = True Then
            picText(mshoPicOfHalf(vintIHalf)).Visible = True
        End If

        PreserveHalf(vintIHalf)
        ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)

    End Sub

    Private Sub ConnectSetLinkTo()
        '------------------------
        'Sub searches for a correct partner in Vokabel array
        Dim blnIsCorr As Boolean
        Dim shoI As Short
        Dim shoLinkFrom As Short
        '
        mshoLinkTo = Math.Abs(mshoLinkTo)
        ' The local keeps the box the mouse was released on, so the media below can still be
        ' played after both members are reset to 0.
        shoLinkFrom = mshoLinkTo
        'Don't draw two lines from one text

        For shoI = 1 To mshoThisConQu
            If mshoLinkLR(shoI) = mshoLinkFrom Then
                mshoLinkLR(shoI) = 0
            End If
            If mshoLinkLR(shoI) = mshoLinkTo Then
                mshoLinkLR(shoI) = 0
            End If
        Next shoI

        ' Left-column boxes carry the lower numbers, so the smaller end is the key into mshoLinkLR
        ' and the larger end is stored as its partner.
        If mshoLinkFrom < mshoLinkTo Then
            mshoLinkLR(mshoLinkFrom) = mshoLinkTo
            blnIsCorr = IsCorrectLink(mshoLinkFrom)
        Else
            mshoLinkLR(mshoLinkTo) = mshoLinkFrom
            blnIsCorr = IsCorrectLink(mshoLinkTo)
        End If
        mshoLinkFrom = 0
        mshoLinkTo = 0

        'important: Do AFTER twin lines have been deleted,
        'as in some cases this would delete a freshly set dot.
        If gOptionsOpt.mshoAudioPlayMode(3) = 1 Or _
         (gOptionsOpt.mshoAudioPlayMode(3) = 2 And blnIsCorr = True) Then
            'here, LinkFrom holds the vshoIQu of one of the just corrected dot
            PlayMedOfFirstMx3Call(shoLinkFrom, True, True) '20.04.05
        End If
    End Sub

    Private Sub ConnectSetLinkFrom(ByVal vshoNewLinkFrom As Short)
        '----------------------------------------------------------
        'Sub to prepare for drawing a line
        mshoLinkFrom = vshoNewLinkFrom
        mshoLinkTo = 0
        ConnectDraw(True, False)

        If gOptionsOpt.mshoAudioPlayMode(3) <> 0 Then
            PlayMedOfFirstMx3Call(mshoLinkFrom, True, True) '20.04.05
        End If


    End Sub


#End Region

    Private Sub PlayMedOfFirstMx3Call(ByVal vshoIPic As Short, ByVal vblnClickedByUser As Boolean, ByVal vblnMaySuppressAudio As Boolean)
        '--------------------------------------------------------------------------------------------------------------------------
        'Connect

        '29.12.07 for avi
        'Don't play multiple media together
        picAvi.Visible = False
        imgBitmap.Visible = False
        rtfDisplay.Visible = False
        frmMedShow.Clear()

        Dim vintIHalf As Integer
        Dim enuColType As genuCT
        Dim shoP1 As Short
        Dim shoP2 As Short

        'Do not play empty halfes nor LRDots
        vintIHalf = mintHalfOfPic(vshoIPic)
        ' Boxes without a half play nothing, but the other media are still hidden above.
        If vintIHalf = 0 Then Exit Sub

        ActivateHalf(vintIHalf, False)
        'Set voc and choose which one
        GetValues(vintIHalf, vshoIPic, enuColType, shoP1, shoP2)
        Call clsMedia.PlayFirstMx3(gVF, mVP(vintIHalf), mHalf(vintIHalf).mshoLang, enuColType, mHalf(vintIHalf).mstrVocMx, mHalf(vintIHalf).mstrSentMx, vblnClickedByUser, False, vblnMaySuppressAudio, mHalf(vintIHalf).meintCont)

    End Sub


#Region " Paint"

    Private Sub picBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBox.Paint
        '----------------------------------------------------------------------------------------

        'AutoRedraw=false -> Repaint picBOX

        If gUnitOpt.meintTrainType = genuTT.View Or gUnitOpt.mshoLearnMode = 1 Then
            mExam.Paint(e.Graphics, picBox, ToolTip1)

        Else
            'GraphState repaint
            mGraphStateLearn.Paint(e.Graphics, mGraphData, gGraphStyleLearn, mLearnSys, True, False)
        End If

    End Sub

    Private Sub GraphJumpCall(ByVal vintBoxFrom As Integer, ByVal vintBoxTo As Integer)
        '-------------------------------------------------------------------------
        'Prevent Exam form from constant repaint when no graph is shown any more

        If gOptionsOpt.mblnBoxAnim = True And picBox.Visible = True Then
            Using gJump As Graphics = picBox.CreateGraphics
                mGraphStateLearn.Jump(gJump, mGraphData, gGraphStyleLearn, _
                 gOptionsOpt.mblnBoxShowNums, vintBoxFrom, vintBoxTo, gUnitOpt.mshoNConQuR, False, gOptionsOpt.msngBoxAnimLen)
            End Using

        End If
    End Sub


    Private Sub picText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picText.Paint
        '----------------------------------------------------------------------------------------------------

        Dim Index As Short 'necessary here!

        ' One handler serves all boxes, so the index comes from the sender.
        Index = picText.GetIndex(CType(sender, System.Windows.Forms.PictureBox))

        If mblnPicTextClear(Index) = True Then
            'If ShowAnimation=True and picctext.Visible=False then Fillrectangle does not work
            e.Graphics.Clear(picText(Index).BackColor)
            Exit Sub
        End If

        Dim vintIHalf As Integer
        Dim enuColType As genuCT
        Dim shoP1 As Short
        Dim shoP2 As Short
        Dim blnCompletePaint As Boolean
        Dim blnIsTrans As Boolean
        Dim shoLeftRight As Short 'Left or right edge of text=0, left/right edge of color=1

        vintIHalf = mintHalfOfPic(Index)

        'Return if this is an empty half (e.g. learn DK-vok while D-dot-K is displayed)
        'shoP=vintIHalf means return
        If vintIHalf = 0 Then Exit Sub
        'Read values for current half
        Call GetValues(vintIHalf, Index, enuColType, shoP1, shoP2)

        'Decide if in case the two halfes are for the same Vocabulary, that half which is
        'in the right column should be indented 100%
        'Set shoP such that the half that is not connected the right way is indented, this
        'means in MC bild: NEVER indent
        '14.06.07
        shoLeftRight = 0
        ' Index 0 selects the insets of the left column, 1 those of the right column.
        If Index > mshoPicAnOffset Then shoLeftRight = 1

        blnIsTrans = (mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation)

        'Set whether VP.Paint should in fact draw or be content with
        'filling the colorbars and text background with the background color.
        Select Case gUnitOpt.meintTrainType
            ' In View and multiple choice, translation halves are painted only as background and
            ' colour bars.
            Case genuTT.View, genuTT.MChoice
                blnCompletePaint = Not blnIsTrans
            Case genuTT.Connect
                blnCompletePaint = True
        End Select

        mVP(vintIHalf).Paint(enuColType, False, e.Graphics, vsbText(Index), 0, 0, _
         mintInsetX_Px(shoLeftRight), mintInsetY_Px(shoLeftRight), 1, _
         picText(Index).ClientRectangle.Height, blnIsTrans, _
         mHalf(vintIHalf).mstrTransMx, mHalf(vintIHalf).mstrTransMx, False, False, True, _
         blnCompletePaint, True, 1, picText(Index).BackColor, Nothing, -1, 1, 1, Nothing)

    End Sub

    Private Sub picConnect_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picConnect.Paint
        '---------------------------------------------------------------------------------------------------

        'AutoRedraw=false -> Repaint picConnect
        Dim ColL As Color
        Dim shoNum As Short

        e.Graphics.Clear(picConnect.BackColor)
        If mblnPicConnectClear = True Then Exit Sub

        For shoNum = 1 To mshoThisConQu
            Select Case mshoSolved
                Case 0
                    'Color all lines in the system color to increase contrast of termini
                    ColL = gColors.ColConnectLin(1 + shoNum Mod 8)
                    'Draw all links
                    ConnectDrawLink(e.Graphics, shoNum, mshoLinkLR(shoNum), ColL)
                Case 1
                    If IsCorrectLink(shoNum) = True Then
                        'Hints -> different color to hide what helped
                        ColL = IIfCol(mblnHintGiven(shoNum), gColors(clsColors.menuType.ResultGood), gColors(clsColors.menuType.ResultPerfect))
                    Else
                        ColL = gColors(clsColors.menuType.ResultBad)
                    End If
                    ConnectDrawLink(e.Graphics, shoNum, mshoLinkLR(shoNum), ColL)

                Case 2
                    If IsCorrectLink(shoNum) = True Then
                        'Hints -> different color to hide what helped
                        ColL = IIfCol(mblnHintGiven(shoNum), gColors(clsColors.menuType.ResultGood), gColors(clsColors.menuType.ResultPerfect))

                    Else
                        ' When the solution is shown, a missed link is marked bad only in multiple
                        ' choice; elsewhere it is shown in the good colour.
                        ColL = IIfCol(gUnitOpt.meintTrainType = genuTT.MChoice, gColors(clsColors.menuType.ResultBad), gColors(clsColors.menuType.ResultGood)) '27.08.09
                    End If
                    ConnectDrawLink(e.Graphics, shoNum, mshoCorrectLink(shoNum), ColL)
            End Select
        Next shoNum

        ' Zero coordinates mean no moving line; ConnectDraw resets them unless called from a mouse
        ' move.
        If mintMouseX_Px <> 0 Or mintMouseY_Px <> 0 Then
            ConnectDrawLink(e.Graphics, mshoLinkFrom, -2, gColors(clsColors.menuType.ConnectLinMove))
        End If
        ConnectDrawDot(e.Graphics, 0, Math.Abs(mshoLinkFrom), IIfSho((mshoLinkFrom <= 0), 1, 2), False)
        ConnectDrawDot(e.Graphics, 1, Math.Abs(mshoLinkTo), IIfSho((mshoLinkTo <= 0), 1, 2), False)

        ' A hint needs a selected or hovered box.
        cmdHint.Enabled = (mshoLinkFrom <> 0)

        ' Stored for the change test in ConnectDraw.
        mshoLastLinkFrom = mshoLinkFrom
        mshoLastLinkTo = mshoLinkTo

    End Sub

#End Region

    Private Sub ShowProgress(ByVal vGraphState As clsGraphState, ByVal lbl As Label)
        '------------------------------------------------------------------------
        Dim I As Integer
        Dim lngLevel As Integer
        Dim lngNBox As Integer
        Dim lngTotalAbsPoints As Integer
        Dim lngFinAbsPoints As Integer
        Dim sngNewProgress As Single
        Dim shoProgress As Integer

        If gUnitOpt.mshoLearnMode = 1 Or gUnitOpt.meintTrainType = genuTT.View Then
            'Calc progress
            shoProgress = 0
            If mScreens.Count > 0 Then
                For I = 1 To mScreens.Count
                    shoProgress += mScreens.mScreen(I).mshoProgress
                Next I
                ' Average progress of all screens; with no screens it stays 0.
                sngNewProgress = shoProgress / mScreens.Count
            Else
                mScreens.Clear()
            End If
        Else
            'Sum of points of all questions in all boxes
            lngNBox = mLearnSys.mintNBox
            ' Each question is worth one point per box. Example: 10 questions, 4 boxes gives 40; 2
            ' learned leaves 32; 3 in box 2 and 1 in box 4 subtract 3 and 3, leaving 26, so
            ' progress is 100 - 65 = 35%.
            lngTotalAbsPoints = gAbfs.Count * lngNBox
            '
            lngFinAbsPoints = lngTotalAbsPoints - gUnitOpt.mintLearned * lngNBox
            'Subtract number of points of all questions in the higher boxes
            If mLearnSys.mintNBox >= 2 Then
                For lngLevel = 2 To mLearnSys.mintNBox
                    lngFinAbsPoints -= vGraphState.mintVocCount(lngLevel) * (lngLevel - 1)
                Next
            End If
            '
            If lngTotalAbsPoints > 0 Then
                sngNewProgress = MinMaxSng(100 - (lngFinAbsPoints / lngTotalAbsPoints) * 100, 0, 100)
            Else
                'A learnUnit always has at least 1 Vok., but. perhaps vok count 0 in learn sys
                sngNewProgress = -1
            End If

        End If
        '
        If sngNewProgress >= 0 Then
            lbl.Text = CultStr(sngNewProgress, 0, True) & "%"
        Else
            lbl.Text = ""
            sngNewProgress = 0
        End If

        gUnitOpt.msngProgress = sngNewProgress
        'Refresh needed that it does not flicker in Arial 24 PtBold with ARGB<>0,0,0
        lbl.Refresh()


    End Sub

    Friend Function ConnScrProgress(ByVal vintTask As Integer) As Short
        '------------------------------------------------------
        Return mScreens.mScreen(vintTask).mshoProgress

    End Function

    Friend Function ConnScrMark(ByVal vintTask As Integer) As Short
        '-------------------------------------------------
        Return mScreens.mScreen(vintTask).mshoMark

    End Function

    Friend Function ConnScrCount() As Integer
        '------------------------------------------------------
        Return mScreens.Count
    End Function

    ''' <summary>
    ''' Returning False without calling the base skips the form's own handling of dialog keys such
    ''' as Tab and arrows.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        '---------------------------------------------------------------------
        Return False
    End Function

    Private Sub vsbText_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbText.ValueChanged
        '---------------------------------------------------------------------------------------------------------
        If mblnInitializeDone = False Then Exit Sub
        '
        Dim Index As Short 'necessary here
        Dim enuColType As genuCT
        Dim shoPic As Short
        Dim vintIHalf As Integer
        '
        'Prevent infinite loop caused by ScrollBar Changes when MC variation calls activate calls
        'special case form in case of more Me. instances is unproblematic.
        Index = Me.vsbText.GetIndex(CType(sender, System.Windows.Forms.VScrollBar))
        ' Also returns while any other form changes a scroll bar through the global flag.
        If mblnChangingVsb = True Or gNotify.All_mblnChangingVsb = True Then Exit Sub 'To prevent two runs
        vintIHalf = mintHalfOfPic(Index)
        ActivateHalf(vintIHalf, False)
        GetValues(vintIHalf, shoPic, enuColType, 0, 0)
        PrintVoc(vintIHalf, shoPic, True)

    End Sub


    Private Sub SetFocusAwayFromCmd()
        '----------------------------
        Dim shoI As Short

        'Prevent buttons from getting focus not to have space working as a button (M0015)
        For shoI = 1 To mshoNPicLoaded
            If (picText(shoI).Visible = True And picText(shoI).Enabled = True) Then
                SecureSetFocus(picText(shoI))
                Exit For
            End If
        Next shoI


    End Sub

    Friend Sub PreOutputFrame(ByVal vSelection As clsSelection)
        '--------------------------------------------------------------

        'Do this before showing form
        ValidateControls(Me)

        ' Paired with PauseEnd in PostOutputFrame; timers stay stopped while the frame is shown.
        PauseBegin()
        vSelection.GetFromAbfs(gVF, gResults, gAbfs)
    End Sub

    Friend Sub PostOutputFrame()
        '-----------------------------
        PauseEnd()
    End Sub

    ''' <summary>
    ''' Both button sets are kept in the same state.
    ''' </summary>
    Private Sub EnableRightWrongLearned(ByVal vblnEnabled As Boolean)
        '--------------------------------------------------------------
        cmdRight.Enabled = vblnEnabled
        cmdWrong.Enabled = vblnEnabled
        cmdLearned.Enabled = vblnEnabled
        cmdRight2.Enabled = vblnEnabled
        cmdWrong2.Enabled = vblnEnabled
        cmdLearned2.Enabled = vblnEnabled
    End Sub
    Private Sub EnableSolve(ByVal vblnEnabled As Boolean)
        '--------------------------------------------------
        cmdSolve.Enabled = vblnEnabled
        cmdSolve2.Enabled = vblnEnabled
    End Sub
    ''' <summary>
    ''' Clears halves 1 to 40, so mVP must have at least 41 elements.
    ''' </summary>
    Private Sub ClearVP()
        '-----------------
        For shoI As Integer = 1 To 40
            mVP(shoI).Clear()
        Next

    End Sub

End Class
