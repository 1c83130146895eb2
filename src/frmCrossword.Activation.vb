' Sets up and drives a crossword or word-search training window. The constructor collects the
' designer controls into indexed arrays, adds extra font-map menu items and creates one view/half
' pair per text pane. The first Activated event builds the puzzle if needed, adapts the controls
' to the training type, fills the search lists and places the cursor. CallPPP composes a half's
' text from its masked matrices, and CalcVP lays that text out into its picText pane and
' scrollbar. The click handlers share the mblnCalculating flag, which Activated clears, so a
' second click is ignored while one is still running.
Option Strict Off
Option Explicit On
Partial Friend Class frmCrossword
	Inherits System.Windows.Forms.Form
#Region "Vom Windows Form Designer generierter Code "

#End Region
#Region "Declarations"
	Dim mCAbfs As New clsCrossAbfs
	Dim mField As New clsCrossField
	Dim mDisplay As New clsCrossDisplay
	Dim mState As New clsCrossState
	''' <summary>
	''' Halves and views use indices 1 to 4, and slot 0 stays empty. mshoPicOfHalf and mshoHalfOfPic
	''' map each half to its pane and back again.
	''' </summary>
	Dim mHalf(4) As clsHalf
	Dim mVP(4) As clsVP
	Dim mshoHalfOfPic(3) As Short
	Dim mshoPicOfHalf(4) As Short
	Dim mshoScAlX(4) As Short
	Dim mshoScAlY(4) As Short
	Dim mSpecialChar As New clsSpecialChar
	Dim mStopWatchQA As New clsStopWatch
	''' <summary>
	''' Activated reads entries 1 and 2 to pick the language whose main style supplies the font for
	''' the search lists.
	''' </summary>
	Dim mintQLang(2) As Integer 'index of abfcolumn-languages
	''' <summary>
	''' Activated sets a pane's flag to True when it clears the pane; CalcVP sets it to False once
	''' the pane holds laid-out text.
	''' </summary>
	Dim mblnPicTextClear(4) As Boolean
	''' <summary>
	''' Slot 0 is unused. Slot 1 comes from the designer and slots 2 to 5 are created in the
	''' constructor.
	''' </summary>
	Dim mmuFontMap(5) As ToolStripMenuItem
	Dim mmuFontSize(5) As ToolStripMenuItem
	Dim mmuTextPos(3) As ToolStripMenuItem
	Dim mmuTextSize(4) As ToolStripMenuItem
	Dim cmdDirec(3) As Button
	Dim lblShpTextBorder(3) As Label
#End Region
#Region "Vorbereitungsfunktionen"
	Sub New()
		' Dieser Aufruf ist fŸr den Windows Form-Designer erforderlich.
		InitializeComponent()
		' FŸgen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		cmdDirec(0) = _cmdDirec_0
		cmdDirec(1) = _cmdDirec_1
		cmdDirec(2) = _cmdDirec_2
		cmdDirec(3) = _cmdDirec_3
		' Gathering the designer controls into arrays lets later loops reach each direction (0 to
		' 3) or menu choice by its index.
		mmuFontSize(0) = _mmuFontSize_0
		mmuFontSize(1) = _mmuFontSize_1
		mmuFontSize(2) = _mmuFontSize_2
		mmuFontSize(3) = _mmuFontSize_3
		mmuFontSize(4) = _mmuFontSize_4
		mmuFontSize(5) = _mmuFontSize_5
		mmuTextPos(0) = _mmuTextPos_0
		mmuTextPos(1) = _mmuTextPos_1
		mmuTextPos(2) = _mmuTextPos_2
		mmuTextPos(3) = _mmuTextPos_3
		mmuTextSize(0) = _mmuTextSize_0
		mmuTextSize(1) = _mmuTextSize_1
		mmuTextSize(2) = _mmuTextSize_2
		mmuTextSize(3) = _mmuTextSize_3
		mmuTextSize(4) = _mmuTextSize_4
		lblShpTextBorder(0) = _lblShpTextBorder_0
		lblShpTextBorder(1) = _lblShpTextBorder_1
		lblShpTextBorder(2) = _lblShpTextBorder_2
		lblShpTextBorder(3) = _lblShpTextBorder_3
		'------------------------------------------------------------------------------------------------------------
		mblnInitializeDone = True
		' The form runs as an MDI child of the global frame, which is shown together with it.
		me.MdiParent = gfrmFrame
		gfrmFrame.Show()

		'Dummies erzeugen
		mmuFontMap(1) = _mmuFontMap_1

		Dim vshoFM As Short
		' Menu items 2 to 5 are created at run time, named after item 1, added to the info menu
		' and given the same click handler. All five are then passed to gFontMap.RefreshHelp on
		' activation.
		For vshoFM = 2 To 5
			mmuFontMap(vshoFM) = New ToolStripMenuItem
			mmuFontMap(vshoFM).Name = "_mmuFontMap_" & DataStr(vshoFM)
			Me.mmuInfo.DropDownItems.Add(mmuFontMap(vshoFM))
			AddHandler mmuFontMap(vshoFM).Click, AddressOf Me.mmuFontMap_Click
		Next vshoFM

		Dim vintIHalf As Integer
		' Each half gets its own view and half object, and its pane is the half index minus one.
		' For example, half 1 draws into picText(0), and mshoHalfOfPic(0) maps back to 1.
		For vintIHalf = 1 To 4
			mVP(vintIHalf) = New clsVP
			mHalf(vintIHalf) = New clsHalf
			Dim vshoIPic As Short = CShort(vintIHalf - 1)
			mshoPicOfHalf(vintIHalf) = vshoIPic
			mshoHalfOfPic(vshoIPic) = CShort(vintIHalf)
		Next vintIHalf
		' The answer view and half sit outside the 1 to 4 arrays. InitializeVP sets them up with
		' the same settings as the four panes.
		mVPAnswer = New clsVP
		mHalfAnswer = New clsHalf
		'---------------------------------------------------------------------------------------------------------------
		mintInsetX_Px = Pix(3)
		mintInsetY_Px = Pix(3)
		Ty(Me, ToolTip1, genuForm.Crossword, clsUserInterface.menuResolveMode.FirstTime)
		gColors.NewColors(Me, genuForm.Crossword, clsColors.menuResolveMode.FirstTime)

		picText(0).Cursor = Cursors.Default
		picText(1).Cursor = Cursors.Default
		picText(2).Cursor = Cursors.Default
		picText(3).Cursor = Cursors.Default
	End Sub
	''' <summary>
	''' Form.Activated fires whenever the form regains focus. The mblnActivated flag limits the
	''' setup below to the first activation.
	''' </summary>
	Private Sub frmCrossword_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		Dim vshoIPic As Short
		Dim vblnFound As Boolean
		Dim vintF, vintCNrOther As Integer

		If mblnActivated Then Exit Sub
		mblnActivated = True
		' A unit shown without a grid (a new or a continued one) gets its puzzle built here.
		If mField.mintWidth = 0 Then CreatePuzzle()

		' Options are applied only after a missing puzzle has been created.
		OptionsSet()

		gVF.ShowChapter(0, gUnitOpt)
		gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
		gFontMap.RefreshHelp(gVF, mmuSepFontMap, mmuFontMap(1), mmuFontMap(2), mmuFontMap(3), mmuFontMap(4), mmuFontMap(5))
		' A continued unit keeps its grid state, so the display is only refreshed and the preview
		' cleared.
		If gNotify.Train_mblnContinueUnit Then
			mDisplay.Refresh()
			mField.ClearPreview()
		End If
		If gOptionsOpt.mshoWindowMaximize > 0 Then
			gfrmFrame.WindowState = FormWindowState.Maximized
		End If

		'-----------  SetPicText

		For vshoIPic = 0 To 3
			' Each pane is reset to empty: its scrollbar is hidden and its displayed entry number
			' is set to 0. The label's placeholder gets the pane index plus two, so pane 0 shows 2
			' and pane 3 shows 5.
			mblnPicTextClear(vshoIPic) = True
			picText(vshoIPic).Invalidate()
			vsbText(vshoIPic).Visible = False
			mState.mintDispText(vshoIPic) = 0
			lblWordsLeft(vshoIPic).Text = Tx(Ty("0 Wörter (F~1)§00446§"), New String() {CultStr(vshoIPic + 2, False)})
		Next vshoIPic

		MoveElements()

		' Only the frame that matches the training type is shown.
		f3dCrossword.Visible = gUnitOpt.meintTrainType = genuTT.Cross
		f3dSearchPuzzle.Visible = gUnitOpt.meintTrainType = genuTT.Search

		picCrossword.Visible = True

		If gUnitOpt.meintTrainType = genuTT.Cross Then
			mSpecialChar.Initialize(picSpecialChar, gVF)
			picSpecialChar.Invalidate()
		End If
		If gUnitOpt.meintTrainType = genuTT.Search Then
			lstToFind.Items.Clear()
			lstFound.Items.Clear()
			mmuFont.Visible = True
			' Search mode hides text positions 2 and 3, and the cross branch below shows them
			' again.
			mmuTextPos(2).Visible = False
			mmuTextPos(3).Visible = False

			'Adapt the font-size
			SetFontSize()

			Dim vshoLanIndex As Short
			' The language index is 1 when mintQLang(2) is 0. Otherwise it is 2 when mintQLang(1)
			' is 0, and 0 in all other cases. The main style of that language names the font
			' shared by both lists.
			If mintQLang(2) = 0 Then
				vshoLanIndex = 1
			Else
				vshoLanIndex = IIfSho(mintQLang(1) = 0, 2, 0)
			End If
			Dim vstrFontName As String = gVF.Stys.mSty(gVF.Stys.ValidStyMainInd(gVF.mintMainSty(vshoLanIndex))).mstrName
			lstToFind.Font = NewSecureFont(vstrFontName, lstToFind.Font.Size, lstToFind.Font.Style, lstToFind.Font.Unit, lstToFind.Font.GdiCharSet)
			lstFound.Font = lstToFind.Font

			' Only entries after Crossword_mintToEnter up to gAbfs.Count are listed.
			For vintF = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
				If vintF > gNotify.Crossword_mintToEnter + 1 Then ' Test auf gleiche Frage-Vokabel
					' Spaces are appended to a question until it differs from every earlier listed
					' question, so list items stay distinct. For three entries all asking "x", the
					' second becomes "x " and the third passes twice to become "x  ". This changes
					' the stored question text in mCAbfs.
					Do
						vblnFound = False
						For vintCNrOther = gNotify.Crossword_mintToEnter + 1 To vintF - 1
							If mCAbfs.mCAbf(vintCNrOther).mstrQuestion = mCAbfs.mCAbf(vintF).mstrQuestion Then vblnFound = True
						Next vintCNrOther
						If vblnFound Then
							mCAbfs.mCAbf(vintF).mstrQuestion = mCAbfs.mCAbf(vintF).mstrQuestion & " "
						End If
					Loop Until Not vblnFound
				End If

				' An entry whose found position is (0,0) counts as not yet found.
				If mCAbfs.mCAbf(vintF).mintCPosX = 0 And mCAbfs.mCAbf(vintF).mintCPosY = 0 Then
					lstToFind.Items.Add(mCAbfs.mCAbf(vintF).mstrQuestion)
				Else
					lstFound.Items.Add(mCAbfs.mCAbf(vintF).mstrQuestion)
				End If
			Next vintF
			SearchShowStat()
		Else
			mmuFont.Visible = False
			mmuTextPos(2).Visible = True
			mmuTextPos(3).Visible = True

			For vshoIPic = 0 To 3
				' Cross mode shows a pane, its border, its counter and its direction button only
				' for directions that mField enables.
				lblShpTextBorder(vshoIPic).Visible = mField.mblnDirec(vshoIPic)
				picText(vshoIPic).Visible = mField.mblnDirec(vshoIPic)
				lblWordsLeft(vshoIPic).Visible = mField.mblnDirec(vshoIPic)
				Select Case vshoIPic
					Case 0
						cmdDirec(vshoIPic).ImageKey = mstrIMAGE_KEY_ARROW_RIGHT
					Case 1
						' Direction 1 shows a left-down arrow on a six-sided grid and a plain down
						' arrow otherwise.
						cmdDirec(vshoIPic).ImageKey = IIfStr(mField.mintPolygons = 6, mstrIMAGE_KEY_ARROW_LEFT_DOWN, mstrIMAGE_KEY_ARROW_DOWN)
					Case 2
						cmdDirec(vshoIPic).ImageKey = mstrIMAGE_KEY_ARROW_RIGHT_DOWN
					Case 3
						cmdDirec(vshoIPic).ImageKey = mstrIMAGE_KEY_ARROW_RIGHT_UP
				End Select
				cmdDirec(vshoIPic).Visible = mField.mblnDirec(vshoIPic)
			Next vshoIPic
		End If

		' The layout is calculated after MoveElements so that it uses the current size of
		' picCrossword.
		mDisplay.Calc(mField, picCrossword.ClientRectangle.Width, picCrossword.ClientRectangle.Height)

		' A new unit resets the highlight count and the time totals; a continued unit keeps them.
		' The exam offset is set to now in either case.
		If Not gNotify.Train_mblnContinueUnit Then mState.mintNLight = 0
		picCrossword.Refresh()
		MousePointerDefault()
		gHelp.SetTopic(Me)
		mStopWatchQA.SWSet(0)
		If Not gNotify.Train_mblnContinueUnit Then
			gUnitOpt.mintTimeSum = 0
			gUnitOpt.mdtmBeginDateTime = Now
		End If
		gUnitOpt.mdtmExamOffsetDateTime = Now
		' Clearing the flag lets the click handlers accept input from here on.
		mblnCalculating = False
		If Not gNotify.Train_mblnContinueUnit Then
			If gUnitOpt.meintTrainType = genuTT.Search Then
				' A new search puzzle starts its cursor at the field's top-left. A new crossword
				' starts at the last entry's position, step and direction.
				mField.PositionTopLeft(mState.mintCurX, mState.mintCurY)
				mState.ClearFix()
			Else
				mState.SetCur(mCAbfs.mCAbf(gAbfs.Count).mintPosX, mCAbfs.mCAbf(gAbfs.Count).mintPosY)
				mState.SetDiff(mCAbfs.mCAbf(gAbfs.Count).mintDx, mCAbfs.mCAbf(gAbfs.Count).mintDy)
				mState.meintCurDirec = mCAbfs.mCAbf(gAbfs.Count).meintDirec
			End If
			mState.mblnDeleteBridge = False
		End If
		ShowPosition(True)
		SetFocusToPic()
	End Sub
	Private Sub InitializeVP()
		Dim vintIHalf As Integer
		For vintIHalf = 1 To 4
			mVP(vintIHalf).Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.MemoCross)
		Next vintIHalf
		mVPAnswer.Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.MemoCross)
	End Sub
	''' <summary>
	''' Position 0 scrolls the pane to the top and 1 to the end. Any other value keeps the current
	''' fraction Value / (Maximum - LargeChange + 1); for example, 50 / (109 - 10 + 1) = 0.5.
	''' </summary>
	Private Sub CalcVP(ByVal vshoIHalf As Short, ByVal vshoVsbPosition As Short, ByVal vblnFirstTime As Boolean)
		Dim vintCNrMin As Integer
		Dim vintCNrMax As Integer
		Dim vblnTranslation As Boolean
		Dim vintCNr As Integer
		Dim vFontSizeAll As Integer
		Dim vshoIPic As Short
		Dim vsngVsbPosition As Single
		If mVP(vshoIHalf).VEntry Is Nothing Then
			UnexpectedCase("")
			Exit Sub
		End If
		vblnTranslation = mHalf(vshoIHalf).meintCont = clsAbf.menuCont.Translation
		vshoIPic = mshoPicOfHalf(vshoIHalf)
		Select Case vshoVsbPosition
			Case 0
				vsngVsbPosition = 0
			Case 1
				vsngVsbPosition = 1
			Case Else
				vsngVsbPosition = 0
				If mVP(vshoIHalf).mblnUseVsb Then vsngVsbPosition = CSng(vsbText(vshoIPic).Value / (vsbText(vshoIPic).Maximum - vsbText(vshoIPic).LargeChange + 1))
		End Select
		CallPPP(vshoIHalf, vblnFirstTime)

		'--------
		vFontSizeAll = gFontSizes.IndexOfSize(gVF.Stys.mSty(0).msngSize)
		' The allowed font sizes become index offsets from the size of style 0, and layout starts
		' at their midpoint. For example, a base index of 5 with a range of 4 to 8 gives offsets
		' -1 to 3 and a start of 1.
		vintCNrMin = gFontSizes.IndexOfSize(gOptionsOpt.msngExpMinAbf) - vFontSizeAll
		vintCNrMax = gFontSizes.IndexOfSize(gOptionsOpt.msngExpMaxAbf) - vFontSizeAll
		vintCNr = (vintCNrMin + vintCNrMax) \ 2
		' The Graphics object comes from this half's own pane and is disposed when the Using block
		' ends.
		Using vGraphics As System.Drawing.Graphics = picText(mshoPicOfHalf(vshoIHalf)).CreateGraphics
			mVP(vshoIHalf).Layout(vGraphics, mHalf(vshoIHalf).meintCT, _
			   picText(mshoPicOfHalf(vshoIHalf)).ClientRectangle.Width - 2 * mintInsetX_Px, picText(mshoPicOfHalf(vshoIHalf)).ClientRectangle.Height - 2 * mintInsetY_Px, _
			   mshoScAlX(1), mshoScAlY(1), vintCNr, vintCNrMin, vintCNrMax, False, gVF.Stys.msngParaFact(4), _
				 Not vblnTranslation, False, gColors, 1, 1)
		End Using

		'----
		mVP(vshoIHalf).MakeVsbText(vsbText(vshoIPic), vsngVsbPosition)
		' Invalidating the pane after the flag is cleared makes the next paint draw the new layout
		' instead of an empty pane.
		mblnPicTextClear(vshoIPic) = False
		picText(vshoIPic).Invalidate()

		' The pane index is compared with the current direction, so the chapter follows only the
		' pane for the active direction.
		If vshoIPic = mState.meintCurDirec Then
			gVF.ShowChapter(gAbfs.mAbf(mHalf(vshoIHalf).mintAbfNum).mintVocID, gUnitOpt)
		End If
	End Sub
	''' <summary>
	''' This overload resolves a half index to its half and view objects.
	''' </summary>
	Friend Sub CallPPP(ByVal vshoIHalf As Short, ByVal vblnFirstTime As Boolean)
		CallPPP(mHalf(vshoIHalf), mVP(vshoIHalf), vblnFirstTime)
	End Sub
	Friend Sub CallPPP(ByVal vHalf As clsHalf, ByVal vVP As clsVP, ByVal vblnFirstTime As Boolean)
		Dim vstrSentenceMatrix, vstrVocMatrix As String
		Dim vFormat As New clsVPComposeFormat
		Dim vintNrHidePreview As Integer
		Dim vintCNr2 As Integer
		Dim vLength, vshoTrans As Integer
		If vVP.VEntry Is Nothing Then
			UnexpectedCase("")
			Exit Sub
		End If
		vstrVocMatrix = vHalf.mstrVocMx
		vstrSentenceMatrix = vHalf.mstrSentMx

		vLength = 0
		' In word blocks, each non-"0" character after mintShowTillSent adds to vLength, which is
		' passed to Compose. Under option 2 those characters become "4". For example, "1101" with
		' a limit of 1 gives vLength 2 and "1404".
		If vHalf.meintBlock = clsAbf.menuBlock.Wrd Then
			If 0 <= vHalf.mintShowTillSent AndAlso vHalf.mintShowTillSent < Len(vstrSentenceMatrix) Then
				For vshoTrans = vHalf.mintShowTillSent + 1 To Len(vstrSentenceMatrix)
					If Mid(vstrSentenceMatrix, vshoTrans, 1) <> "0" Then
						vLength = vLength + 1
						If gOptionsOpt.mshoDispSentAbf = 2 Then
							Mid(vstrSentenceMatrix, vshoTrans, 1) = "4"
						End If
					End If
				Next vshoTrans
			End If
			' Option 0 blanks the whole sentence. Option 1 keeps the first mintShowTillSent
			' characters and zeroes the rest, so "1101" with a limit of 1 becomes "1000". Option 2
			' keeps the "4" marks set above.
			Select Case gOptionsOpt.mshoDispSentAbf
				Case 0
					'kein Satz anzeigen
					If Len(vstrSentenceMatrix) > 0 Then
						vstrSentenceMatrix = New String("0"c, Len(vstrSentenceMatrix))
					Else
						vstrSentenceMatrix = ""
					End If
				Case 1
					'nur Wörter vollständig 
					Dim vintTill As Integer = vHalf.mintShowTillSent
					If vintTill >= 0 And vintTill < Len(vstrSentenceMatrix) Then
						vstrSentenceMatrix = Strings.Left(vstrSentenceMatrix, vintTill) & New String("0"c, Len(vstrSentenceMatrix) - vintTill)
					End If
				Case 2
					'Wörter bis vorige Abf vollständig
				Case Else
			End Select
		End If
		' The format is cleared before it is filled, because it is rebuilt for every call.
		vFormat.Clear()
		vFormat.SetLinMainForTrain(vVP.VEntry, vstrVocMatrix, vstrSentenceMatrix)
		vFormat.SetLinAddForTrain()
		vFormat.SetLinMediaForTrain(gUnitOpt.mblnHapiUse, gUnitOpt.mblnShowIPAQU, gOptionsOpt.mblnShowMedSymbolAud Or gUnitOpt.mblnHideTextQU)
		vFormat.SetMedStyle(True, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
		' Translation halves get empty block gaps and no fill-in wizard, and their text is filled
		' with the translation. Other halves show the current content in their gaps and have
		' fill-ins created. Both paths build mstrTransMx from the half's unmasked matrices.
		If vHalf.meintCont = clsAbf.menuCont.Translation Then
			vFormat.SetGapStyle(False, True, clsVP.menuGapCont.Empty, clsVP.menuGapStyle.Block, "", "")
			vVP.Compose(genuCT.Irrelevant, vFormat, clsVP.menuGapWizard.DontUse, vLength, vHalf.meintCont, gUnitOpt.mblnHideTextQU)
			vHalf.mstrTransMx = vVP.VEntry.TransMatrix(vHalf.mstrVocMx, vHalf.mstrSentMx)
			vVP.FillInForTranslation(vHalf.mshoLang, vHalf.mstrTransMx, gVF, 0, 0, Nothing, "", Nothing, "")
		Else

			vFormat.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
			vVP.Compose(genuCT.QU, vFormat, clsVP.menuGapWizard.CreateFillIns, vLength, vHalf.meintCont, gUnitOpt.mblnHideTextQU)

			vHalf.mstrTransMx = vVP.VEntry.TransMatrix(vHalf.mstrVocMx, vHalf.mstrSentMx)
		End If

		vintNrHidePreview = 0
		For vintCNr2 = 1 To vVP.mintNPrePrin
			If vVP.mPrePrin(vintCNr2).meintCont = clsVP.menuCont.SymbolInf Then
				vintNrHidePreview = vintNrHidePreview + 1
			End If
		Next vintCNr2
	End Sub
#End Region
	
	''' <summary>
	''' The shared flag blocks a second click while one is still being handled. The button is hidden
	''' once the current word has been found.
	''' </summary>
	Friend Sub cmdAutoFind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAutoFind.Click
		Dim vblnFound As Boolean
		If mblnCalculating Then Exit Sub
		mblnCalculating = True
		AddSomeTime()
		vblnFound = AutoFindCurWord(True)
		If vblnFound Then
			cmdAutoFind.Visible = False
		End If
		mblnCalculating = False
		SetFocusToPic()
	End Sub
	
	''' <summary>
	''' Reveals the solution character at the cursor cell and then moves the cursor on, following
	''' the same steps as typing.
	''' </summary>
	Friend Sub cmdSolveChar_Click()
        Dim vchrSolution As Char
        Dim vintCharNoError As Integer
        Dim vintSignX As Integer, vintSignY As Integer, vshoTextView As Short
        If mblnCalculating Then Exit Sub
        mblnCalculating = True

        ' The field's default indexer returns the solution character, while FieldText holds what
        ' has been entered.
        vchrSolution = mField(mState.mintCurX, mState.mintCurY)
        If vchrSolution <> clsCrossField.FieldCharBlock Then
            mState.mintLastCharHelpX = mState.mintCurX
            mState.mintLastCharHelpY = mState.mintCurY

            ' Only a differing cell is overwritten and repainted. That help then counts as a
            ' mistake for every entry shown in a pane (a number above 0). A cell that is already
            ' correct gives an error sound unless it holds a space.
            If vchrSolution <> mField.FieldText(mState.mintCurX, mState.mintCurY) Then
                mField.FieldText(mState.mintCurX, mState.mintCurY) = vchrSolution
                mField.FieldStatus(mState.mintCurX, mState.mintCurY) = clsCrossField.menuStatus.Cursor
                Using vGraphics As System.Drawing.Graphics = picCrossword.CreateGraphics
                    mDisplay.PaintField(vGraphics, mField, mState.mintCurX, mState.mintCurY, mmuShowMistakes.Checked, mState.mblnDeleteBridge)
                End Using
                For vshoTextView = 0 To 3
                    vintCharNoError = mState.mintDispText(vshoTextView)
                    If vintCharNoError > 0 Then
                        mCAbfs.mCAbf(vintCharNoError).mintMis += 1
                    End If
                Next vshoTextView
            ElseIf vchrSolution <> clsCrossField.FieldCharSpace Then
                clsAudio.PlayErrorSound()
            End If

            ' The cursor steps back when MoveBackward says so, and forward otherwise. It stays
            ' where it is if the next cell is a block.
            If MoveBackward(mState) Then
                vintSignX = -mState.mintCurDx
                vintSignY = -mState.mintCurDy
            Else
                vintSignX = mState.mintCurDx
                vintSignY = mState.mintCurDy
            End If
            If mField.FieldText(mState.mintCurX + vintSignX, mState.mintCurY + vintSignY) <> clsCrossField.FieldCharBlock Then
                mState.mintCurX = mState.mintCurX + vintSignX
                mState.mintCurY = mState.mintCurY + vintSignY
            End If
            CheckWords()
            ShowPosition(True)
            PlayCrossAn()
        Else
            ' A block cell has no character to reveal.
            clsAudio.PlayErrorSound()
        End If
        SetFocusToPic()
        AutoSaveCheck()
        mblnCalculating = False
    End Sub

    ''' <summary>
    ''' Pauses training and fills the selection from this form's entries. PostOutputFrame must
    ''' follow to end the pause.
    ''' </summary>
    Friend Sub PreOutputFrame(ByVal vSelection As clsSelection)
        ValidateControls(Me)
        PauseBegin()
        vSelection.GetFromCAbfs(gVF, gResults, mCAbfs)
    End Sub
    Friend Sub PostOutputFrame()
        PauseEnd()
    End Sub

End Class
