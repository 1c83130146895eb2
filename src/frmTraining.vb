' Runs a vocabulary training window hosted as a child of the global MDI frame. The constructor
' wires designer controls into arrays and helper objects, maps content types to picture indices
' and records the input box geometry. On its first activation, ActivateForm sets the title,
' rebuilds the style menu and, when a unit is started or continued, clears the panes, resets the
' unit counters and prepares either the box graph (learn mode 0) or the exam (learn mode 1) before
' asking the first item. State is shared through globals such as gUnitOpt, gNotify and gAbfs, so
' these must be filled before the form is activated.
Imports Vokabeltrainer.modMain
Imports System.Drawing.Printing

Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form
	
	Friend mRTF As New clsRTF
	
	Private mStopWatchQ As New clsStopWatch
	Private mStopWatchQA As New clsStopWatch
	
	Friend mGraphStateLearn As New clsGraphState
	
	Private mControlBlock As New clsControlBlock

	Private mHalfQU As New clsHalf
	Private mHalfAN As New clsHalf
	
	''' <summary>
	''' Only slots 1 to 4 are created in the constructor and used by InitializeVP; slot 0 stays
	''' Nothing.
	''' </summary>
	Private mVP(4) As clsVP
	
	Private mSpecialChar As New clsSpecialChar
	
	Private mExam As New clsExam
	
	Friend mToAsk As New clsToAsk
	Friend mLearnSys As New clsSys
	
	Private mPicDrag As New clsTrainingPicDrag
	
	Private mFader As New clsTrainingFader
	Private mSpelling As New clsSpelling
	
	''' <summary>
	''' Indexed by content type; the QU and AN slots use genuCT values, while slots 3 and 4 are
	''' filled with literal indices for TR and MC.
	''' </summary>
	Private mFillInFocusOfCT(4) As clsFillInFocus
	
	''' <summary>
	''' Only the QU and AN entries are assigned in the constructor.
	''' </summary>
	Private meintWinOfCT(3) As menuWin
	
	''' <summary>
	''' Maps a content type to its picText index; meintCTOfPic is the reverse map, and the two must
	''' stay consistent.
	''' </summary>
	Private mshoPicOfCT(5) As Short
	
	Private meintCTOfPic(4) As genuCT
	
	' Panel for comments (Info, Sounds, Ken)
	Private mintInsetX_Px(3) As Integer
	Private mintInsetY_Px(3) As Integer
	
	' Scrollen
	Private mshoScAlX(4) As Short
	Private mshoScAlY(4) As Short
	
	
	Private mblnMouseInPic(3) As Boolean 'Info, Sounds, Ken
	
	''' <summary>
	''' Reset to DtmMinValue for all four entries whenever a unit is started or continued.
	''' </summary>
	Private mdtmNextSuperDate(3) As Date
	
	''' <summary>
	''' Set to True for the QU, AN, MC and HAPI panes when a unit is started or continued.
	''' </summary>
	Private mblnPicTextClear(4) As Boolean
	
	Private mmuFontMap(5) As System.Windows.Forms.ToolStripMenuItem
	Private mmuStyle(0) As System.Windows.Forms.ToolStripMenuItem
	
	Private lblImgInfoCapt(5) As Label
	
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		mblnInitializeDone = True
		' The form becomes an MDI child of the global frame, and the frame is shown so the child
		' has a visible host.
		Me.MdiParent = gfrmFrame
		gfrmFrame.Show()
		lblImgInfoCapt(0) = _lblImgInfoCapt_0
		lblImgInfoCapt(1) = _lblImgInfoCapt_1
		lblImgInfoCapt(2) = _lblImgInfoCapt_2
		lblImgInfoCapt(3) = _lblImgInfoCapt_3
		lblImgInfoCapt(4) = _lblImgInfoCapt_4
		lblImgInfoCapt(5) = _lblImgInfoCapt_5
		
		' Slot 1 of mmuFontMap comes from the designer, slot 0 is never filled, and slots 2 to 5
		' are created here with designer-style names under the Info menu, all sharing one Click
		' handler.
		mmuStyle(0) = _mmuStyle_0
		mmuFontMap(1) = _mmuFontMap_1
		For shoCh As Short = 2 To 5
			mmuFontMap(shoCh) = New System.Windows.Forms.ToolStripMenuItem
			mmuFontMap(shoCh).Name = "_mmuFontMap_" & DataStr(shoCh)
			Me.mmuInfo.DropDownItems.Add(mmuFontMap(shoCh))
			AddHandler mmuFontMap(shoCh).Click, AddressOf Me.mmuFontMap_Click
		Next 
		
		mGraphData = New clsGraphData(gColors(clsColors.menuType.SystemControl))
		mUnitStat = New clsUnitStat(f3dInfo)
		
		mVP(1) = New clsVP
		mVP(2) = New clsVP
		mVP(3) = New clsVP
		mVP(4) = New clsVP
		
		With mControlBlock
			.panPanel = f3dControls
			.cmdSolve = cmdSolve
			.cmdSolve2 = cmdSolve2
			.cmdRight = cmdRight
			.cmdRight2 = cmdRight2
			.cmdWrong = cmdWrong
			.cmdWrong2 = cmdWrong2
			.cmdLearned = cmdLearned
			.cmdLearned2 = cmdLearned2
			.cmdRecord = cmdRecord ' für Aufnahme
			.cmdReplay = cmdReplay ' für Wiedergabe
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
		
		mFader = New clsTrainingFader
		
		' Each of the six label sets (indices 0 to 5) is registered with mUnitStat as one group of
		' value, image caption, caption and two divider lines.
		For shoCH As Short = 0 To 5
			mUnitStat.InitAddLabels(lblInfo.Item(shoCH), lblImgInfoCapt(shoCH), lblInfoCapt.Item(shoCH), lblLinInfoHor.Item(shoCH), lblLinInfoVert.Item(shoCH))
		Next shoCH
		
		mstrKEY_CHOICE = Ty("1234567890abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ§03517§")
		Ty(Me, ToolTip1, modForms.genuForm.Training, clsUserInterface.menuResolveMode.FirstTime)
		
		gColors.NewColors(Me, modForms.genuForm.Training, clsColors.menuResolveMode.FirstTime)
		
		' Runs after NewColors so that the stat line colour overrides whatever the general colour
		' pass gave these labels.
		For shoCH As Short = 0 To 5
			lblLinInfoHor.Item(shoCH).BackColor = gColors(clsColors.menuType.TrainStatLine)
			lblLinInfoVert.Item(shoCH).BackColor = gColors(clsColors.menuType.TrainStatLine)
		Next 
		
		' Fixed picture indices; the maps below are derived from them, so changing one index means
		' both maps follow.
		mshoPicQU = 0
		mshoPicAN = 1
		mshoPicTR = 2
		mshoPicMC = 3
		mshoPicHAPI = 4
		
		
		' Example: mshoPicOfCT(genuCT.TR) = 2 and meintCTOfPic(2) = genuCT.TR, so converting a
		' type to a pane and back returns the same type.
		mshoPicOfCT(genuCT.QU) = mshoPicQU
		mshoPicOfCT(genuCT.AN) = mshoPicAN
		mshoPicOfCT(genuCT.MC) = mshoPicMC
		mshoPicOfCT(genuCT.TR) = mshoPicTR
        mshoPicOfCT(genuCT.HAPI) = mshoPicHAPI
		
		meintCTOfPic(mshoPicQU) = genuCT.QU
		meintCTOfPic(mshoPicAN) = genuCT.AN
		meintCTOfPic(mshoPicTR) = genuCT.TR
		meintCTOfPic(mshoPicMC) = genuCT.MC
        meintCTOfPic(mshoPicHAPI) = genuCT.HAPI
		
		meintWinOfCT(genuCT.QU) = menuWin.QU
		meintWinOfCT(genuCT.AN) = menuWin.AN
		
		mFillInFocusOfCT(genuCT.QU) = New clsFillInFocus(genuCT.QU, picText(mshoPicQU), vsbText(mshoPicQU))
		mFillInFocusOfCT(genuCT.AN) = New clsFillInFocus(genuCT.AN, picText(mshoPicAN), vsbText(mshoPicAN))
		
		' TR gets no text pane or scrollbar, so its focus helper is built with Nothing for both.
		mFillInFocusOfCT(3) = New clsFillInFocus(genuCT.TR, Nothing, Nothing)
		mFillInFocusOfCT(4) = New clsFillInFocus(genuCT.MC, picText(mshoPicMC), vsbText(mshoPicMC))
		
		mintMMmuStyle = 0
		
		' Keeps the designer geometry of rtfInput so it can be used again after the box is moved
		' or resized.
		mintRtfTransL_Px = rtfInput.Left
		mintRtfTransT_Px = rtfInput.Top
		mintRtfTransW_Px = rtfInput.Width
		mintRtfTransH_Px = rtfInput.Height
		
		picText(mshoPicQU).Cursor = Cursors.Default
		picText(mshoPicAN).Cursor = Cursors.Default
		
	End Sub
	
	Private Sub frmTraining_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated
		' The flag lets only the first Activated event run ActivateForm; later activations do
		' nothing until the flag is cleared.
		If mblnActivated Then Exit Sub
		mblnActivated = True
		ActivateForm()
	End Sub
	
	Private Sub ActivateForm()
		Try
			
			Dim shoCH As Short
			Dim shoP As Integer
			Dim shoNAButton As Short
			
			Dim lngTimeF As Integer
			
			Dim abfAbf As clsAbf
			
			Select Case gUnitOpt.meintTrainType
				Case genuTT.Super
					SetFrmTitle(Me, Ty("Superlearning§06512§"))
					
				Case genuTT.Train
					SetFrmTitle(Me, Ty("Trainieren§06513§"))
					
				Case genuTT.Dictation
					
					SetFrmTitle(Me, Ty("Diktat§06514§"))
					
			End Select
			
			OptionsSet()
			
			gVF.ShowChapter(0, gUnitOpt)
			gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
			gFontMap.RefreshHelp(gVF, Me.mmuSepFontMap, mmuFontMap(1), mmuFontMap(2), mmuFontMap(3), mmuFontMap(4), mmuFontMap(5))
			
			picText(mshoPicQU).Cursor = Cursors.Default 'ibeamcursor
            picText(mshoPicAN).Cursor = Cursors.Default 'ibeamcursor
			
			' mintMMmuStyle holds the highest menu index created so far. Example: with 4 styles
			' and mintMMmuStyle = 0, slot 0 is reused and slots 1 to 3 are created, giving 3; if a
			' later unit has 2 styles, slots 2 and 3 are hidden below.
			For shoP = 0 To gVF.Stys.mintStyAdd1 - 1
				
				If shoP > mintMMmuStyle Then
					
					mintMMmuStyle = shoP
					
					ReDim Preserve mmuStyle(mintMMmuStyle)
					
					mmuStyle(shoP) = New System.Windows.Forms.ToolStripMenuItem
                    mmuStyle(shoP).Name = "_mmuStyle_" & DataStr(shoP)
                    mmuSelStyle.DropDownItems.Add(mmuStyle(shoP))
                    AddHandler mmuStyle(shoP).Click, AddressOf Me.mmuStyle_Click
					
				End If
				
				Dim strText As String = "&" & gVF.Stys.mSty(shoP).mstrShortcut & " = " & gUserInterface.Translate(gVF.Stys.mSty(shoP).mstrStyleName, clsUserInterface.menuTranslationType.clsSty_mstrStyleName)
				
				mmuStyle(shoP).Text = strText
				mmuStyle(shoP).Visible = True
				
			Next shoP
			
			mintNMmuStyle = gVF.Stys.mintStyAdd1
			
			' Hides leftover items from an earlier, larger style list; with zero styles, every
			' existing item is hidden.
			If mintMMmuStyle >= gVF.Stys.mintStyAdd1 Then
				For shoP = gVF.Stys.mintStyAdd1 To mintMMmuStyle
					mmuStyle(shoP).Visible = False
				Next shoP
			End If
			
			gVF.Stys.CalcBackwardsExists()
			
			' The learn system is copied from gNotify only for a fresh start in mode 0; continuing
			' a unit keeps the current mLearnSys.
			If gNotify.Train_mblnStartUnit And gUnitOpt.mshoLearnMode = 0 Then
				mGraphStateLearn.Clear()
				mLearnSys.CopyFrom(gNotify.Train_mLearnSys)
			End If
			
			' Start and continue both clear the text panes, view panes and media controls so
			' nothing from the previous item is shown.
			If gNotify.Train_mblnStartUnit Or gNotify.Train_mblnContinueUnit Then
				
				mblnPicTextClear(mshoPicQU) = True
                mblnPicTextClear(mshoPicAN) = True
                mblnPicTextClear(mshoPicMC) = True
                mblnPicTextClear(mshoPicHAPI) = True
				
				mVP(1).Clear()
                mVP(2).Clear()
                mVP(3).Clear()
                mVP(4).Clear()
				
				picText(mshoPicQU).Invalidate()
				picText(mshoPicAN).Invalidate()
				picText(mshoPicMC).Invalidate()
                picText(mshoPicHAPI).Invalidate()
				
				mGraphStateLearn.mblnVisible = False
				
				rtfInput.Visible = False
				picAvi.Visible = False
				imgBitmap.Visible = False
				rtfDisplay.Visible = False
				
				For shoNAButton = 0 To 3
					mdtmNextSuperDate(shoNAButton) = DtmMinValue()
				Next 
				
				' Starts at 1, so label 0 keeps its colours and alignment.
				For shoCH = 1 To 5
					With lblInfo.Item(shoCH)
						.BackColor = gOptionsOpt.ColOfStatBg()
						.ForeColor = gColors(clsColors.menuType.SystemControlText)
						.TextAlign = ContentAlignment.TopRight
                        ToolTip1.SetToolTip(lblInfo.Item(shoCH), ToolTip1.GetToolTip(lblImgInfoCapt(shoCH)))
					End With
				Next shoCH
				
				mblnPerCentActive = False
				ShowPercent()
                mIndex = Nothing
				mstrIndexPathFile = ""
				Positions()
				
			End If
			
			MakeLblInfoCapts(False)
			
			ControlVis()
			
			' When the form is only reactivated, without a start or continue, it repaints, resets
			' the exam task and leaves all counters untouched.
			If Not gNotify.Train_mblnStartUnit And Not gNotify.Train_mblnContinueUnit Then
				mExam.intCurTask = 0
				picBox.Invalidate()
				modCommonControl.MousePointerDefault()
				Exit Sub
			End If
			
			If gNotify.Train_mblnStartUnit Then
                
                ' In exam mode the array is sized to gAbfs.Count and slots 1 to Count are cleared;
                ' slot 0 is not used.
                If gUnitOpt.mshoLearnMode = 1 Then
                    ReDim mFillInsOfAbf(gAbfs.Count)
                    For lngTimeF = CInt(1) To gAbfs.Count
					    mFillInsOfAbf(lngTimeF) = Nothing
                    Next lngTimeF
                End If

				' A fresh start zeroes every progress counter before any item is asked.
				gUnitOpt.mintAsked = 0
				gUnitOpt.mintLearned = 0
                gUnitOpt.mintPoints = 0
				gUnitOpt.mintTimeSum = 0
                gUnitOpt.mintLastAsked = 0
				gUnitOpt.mintNPostPoned = 0
				gUnitOpt.mstrPostPone = ""
                gUnitOpt.msngProgress = 0.0#
				
				mToAsk.Clear()
				
				If gUnitOpt.mshoLearnMode = 1 Then
					gUnitOpt.mintAskNext = 1
				End If
				
			Else
				' Continuing consumes its flag, and mintAskNext is passed through gAbfs.ValidIndex
				' so it still points into the current item list.
				gNotify.Train_mblnContinueUnit = False
				gUnitOpt.mshoActive = 0
				gUnitOpt.mintLastAsked = 0
                gUnitOpt.mintAskNext = gAbfs.ValidIndex(gUnitOpt.mintAskNext)
			End If
			
			' The start flag is consumed here so that a later activation does not restart the
			' unit.
			gNotify.Train_mblnStartUnit = False
			
			Select Case gUnitOpt.mshoLearnMode
				Case 0
                    mGraphStateLearn.mblnVisible = False

                    ' The graph layout is computed for the current client size of picBox before it
                    ' is made visible.
                    mGraphData.Calc(gGraphStyleLearn, mLearnSys.mintNBox, False, False, picBox.ClientRectangle.Width, picBox.ClientRectangle.Height, picBox.BackColor, clsGraphData.genuGrFeed.MarkSelBox)

                    With mGraphStateLearn
                        ' -1 means no box is highlighted.
                        .mintHighlightBox = -1
                        .mblnJumping = False
                        .mblnVisible = True
                    End With
                Case 1
					mExam.Initialize(gAbfs.Count, gUnitOpt.meintTrainType, gUnitOpt.mblnExamRunning)
					mExam.intCurTask = 0
			End Select
			
			picBox.Refresh()
			' The exam evaluation button is shown only while an exam is running in learn mode 1.
			cmdExamEval.Visible = gUnitOpt.mblnExamRunning And (gUnitOpt.mshoLearnMode = 1)
			
			gUnitOpt.mdtmExamOffsetDateTime = Now
			
			tmrExam.Interval = 100
			
			' And binds tighter than Or, so the timer runs when (time use And exam running) Or the
			' exact type is Super, and it ticks every 100 ms.
			tmrExam.Enabled = gUnitOpt.mblnTimeUse And gUnitOpt.mblnExamRunning Or (meintExactTrainType = menuExactTrainType.Super)
			
			mdtmLastBreakDate = Now
			mblnShowSpChEngaged = False
			
			' Vor UnitCancelled !!
			If gNotify.Training_mblnCheat Then
				
				' Every item is counted as asked; each one is marked learned with probability 0.8
				' and then moved past the last box to mintNBox + 1, otherwise it goes back to box
				' 1.
				gUnitOpt.mintAsked = gAbfs.Count
				
				Dim shoLNo_Av As Integer = 2 + RndInt(0, 10)
                Dim shoTriesAv As Integer = 120 + RndInt(0, 400)
				
				For shoI As Integer = 1 To gUnitOpt.mintAsked
					
					abfAbf = gAbfs.mAbf(shoI)
					
                    If RndBool(0.8) Then
						gUnitOpt.mintLearned += 1
						
						With abfAbf
							.mintBox = mLearnSys.mintNBox + 1
							.mintMis = 75 * RndInt(0, shoLNo_Av)
							
							' Example: mintMis = 150 and RndInt returns 1, so CInt(1.5 + 3) =
							' CInt(4.5) = 4, because CInt rounds halves to even.
							.mintTry = CInt(.mintMis / 100 + 3 * RndInt(0, shoLNo_Av))
							
							.mintTime = .mintTry * RndInt(0, shoTriesAv)
							
						End With
						
						gUnitOpt.mintTimeSum = gUnitOpt.mintTimeSum + abfAbf.mintTime
					Else
						
						abfAbf.mintBox = 1
						
					End If
				Next shoI
				
				' Each learned item is worth 7 points, and the cancel handler is called directly,
				' so no item is asked.
				gUnitOpt.mintPoints = gUnitOpt.mintLearned * 7
				
				mmuCancel_Click(mmuCancel, New System.EventArgs())
                Exit Sub
            End If

            ' The first item is asked only while the form is visible.
            If Not Me.Visible Then Exit Sub
			
			mblnUnitCancelled = False
			
			' -1 marks that no Superlearning item has been chosen yet.
			mintSuperIndex = -1
			
			AskNextVoc()
			
			MousePointerDefault()
			
		Catch ex As Exception
			ErrorMsg(genuErrorLevel.High, ex, "", "")
		End Try
		
	End Sub
	
	''' <summary>
	''' All four view panes are initialized with the same global settings, colours, user data and
	''' the Training picture style.
	''' </summary>
	Private Sub InitializeVP()
		
		Dim shoCT As Integer
		
		For shoCT = 1 To 4
			mVP(shoCT).Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.Training)
		Next shoCT
		
	End Sub
	
End Class
