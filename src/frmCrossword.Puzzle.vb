Option Strict Off
Option Explicit On
Partial Friend Class frmCrossword
	Inherits System.Windows.Forms.Form

	' List font sizes of the items _mmuFontSize_0 to _mmuFontSize_5
	Private ReadOnly msngFONT_SIZES() As Single = {8, 10, 12, 14, 16, 20}
	' Share of the window for the text panes, items _mmuTextSize_0 to _mmuTextSize_4
	Private ReadOnly mintTEXT_SIZES() As Integer = {10, 15, 20, 25, 40}

#Region "Creation"
	''' <summary>
	''' Builds the puzzle of the train type gUnitOpt.meintTrainType from gAbfs: the words
	''' (PrepareCreation) and their placement in the grid. The words left out come first in
	''' mCAbfs; their number goes to gNotify.Crossword_mintToEnter. False when no word could be
	''' placed. The frame calls this before it shows the form.
	''' </summary>
	Friend Function CreatePuzzle() As Boolean
		Dim blnStyleSens As Boolean
		Dim intAbf As Integer
		Dim eintTT As genuTT = gUnitOpt.meintTrainType

		Try
			MousePointerHourglass()
			TrainType = eintTT
			' A crossword runs across and down, a word search in all directions
			mField.mblnDirec(clsCrossAbf.menuDirec.Right) = True
			mField.mblnDirec(clsCrossAbf.menuDirec.Down) = True
			mField.mblnDirec(clsCrossAbf.menuDirec.RightDown) = eintTT = genuTT.Search
			mField.mblnDirec(clsCrossAbf.menuDirec.RightUp) = eintTT = genuTT.Search
			mField.mintPolygons = 4

			PrepareCreation(blnStyleSens)
			mField.mblnStyleSens = blnStyleSens

			' A word in a backwards style stands in the grid as it is read: reversed
			For intAbf = 1 To mCAbfs.mintNCAbf
				With mCAbfs.mCAbf(intAbf)
					If MoveBackward(mCAbfs.mCAbf(intAbf)) Then
						Dim strText As String = .mstrText
						Dim strStyle As String = .mstrStyle
						.mstrText = .mstrTextR
						.mstrStyle = .mstrStyleR
						.mstrTextR = strText
						.mstrStyleR = strStyle
					End If
				End With
			Next intAbf

			gNotify.Crossword_mintToEnter = mField.Create(mCAbfs, eintTT)
			MousePointerDefault()
			Return gNotify.Crossword_mintToEnter < mCAbfs.mintNCAbf
		Catch exc As Exception
			MousePointerDefault()
			ErrorMsg(genuErrorLevel.Medium, exc, "", "")
			Return False
		End Try
	End Function
#End Region

#Region "Solving"
	''' <summary>
	''' Fills the word vintAbf with its solution; a word that needed a letter counts one mistake.
	''' </summary>
	Private Sub SolveWord(ByVal vintAbf As Integer)
		Dim intX, intY, intI, intChanged As Integer

		If vintAbf <= gNotify.Crossword_mintToEnter Or vintAbf > mCAbfs.mintNCAbf Then Exit Sub
		With mCAbfs.mCAbf(vintAbf)
			If .mintPosX = 0 And .mintPosY = 0 Then Exit Sub
			.GetFirstPos(intX, intY)
			For intI = 1 To .mintLen
				If mField.FieldText(intX, intY) <> mField(intX, intY) Then
					mField.FieldText(intX, intY) = mField(intX, intY)
					intChanged = intChanged + 1
				End If
				.GetNextPos(intX, intY)
			Next intI
			If intChanged > 0 Then .mintMis = .mintMis + 1
		End With

		' Crossing words may be complete now as well
		For intAbf As Integer = gNotify.Crossword_mintToEnter + 1 To mCAbfs.mintNCAbf
			With mCAbfs.mCAbf(intAbf)
				Dim blnWritten As Boolean = True
				.GetFirstPos(intX, intY)
				For intI = 1 To .mintLen
					If mField.FieldText(intX, intY) = clsCrossField.FieldCharSpace And mField(intX, intY) <> clsCrossField.FieldCharSpace Then
						blnWritten = False
						Exit For
					End If
					.GetNextPos(intX, intY)
				Next intI
				.mblnWritten = blnWritten
			End With
		Next intAbf
		picCrossword.Invalidate()
	End Sub

	''' <summary>
	''' Word search: marks the track of the word selected in lstToFind as found (a mistake for the
	''' word); vblnPlayMedia plays its question. True when the word was found.
	''' </summary>
	Private Function AutoFindCurWord(ByVal vblnPlayMedia As Boolean) As Boolean
		Dim intAbf As Integer
		Dim objCAbf As clsCrossAbf = Nothing
		Dim intX, intY As Integer

		If lstToFind.SelectedIndex < 0 Then Return False
		For intAbf = gNotify.Crossword_mintToEnter + 1 To mCAbfs.mintNCAbf
			If mCAbfs.mCAbf(intAbf).mstrQuestion = lstToFind.Text Then
				objCAbf = mCAbfs.mCAbf(intAbf)
				Exit For
			End If
		Next intAbf
		If objCAbf Is Nothing Then Return False

		objCAbf.GetFirstPos(intX, intY)
		mState.SetCur(intX, intY)
		objCAbf.GetLastPos(intX, intY)
		mState.SetFix(intX, intY)
		objCAbf.mintMis = objCAbf.mintMis + 1

		Dim blnChanging As Boolean = mblnChanging
		mblnChanging = False
		LstToFindSelectedIndexChanged(Not vblnPlayMedia)
		mblnChanging = blnChanging
		Return objCAbf.mintCPosX <> 0 Or objCAbf.mintCPosY <> 0
	End Function

	''' <summary>
	''' True when the letters at the cursor run against the writing direction (a backwards style).
	''' </summary>
	Private Function MoveBackward(ByVal vState As clsCrossState) As Boolean
		Return StyleIsBackwards(mField.FieldStyle(vState.mintCurX, vState.mintCurY))
	End Function

	Private Function MoveBackward(ByVal vCAbf As clsCrossAbf) As Boolean
		If vCAbf.mstrStyle = "" Then Return False
		Return StyleIsBackwards(vCAbf.mstrStyle.Chars(0))
	End Function

	Private Function StyleIsBackwards(ByVal vchrStyle As Char) As Boolean
		If vchrStyle = vbNullChar Then Return False
		Return gVF.Stys.mSty(gVF.Stys.ValidStyInd(vchrStyle)).mblnBackwards
	End Function
#End Region

#Region "Evaluation"
	''' <summary>
	''' Each placed word is asked; a word standing right in the grid with no letter revealed is
	''' learned (box 4), any other is wrong with at least one mistake.
	''' </summary>
	Private Sub EvaluateCrossword()
		Dim intAbf As Integer
		gNotify.Evaluate_mintLearnSysNBox = 3
		gUnitOpt.mintAsked = 0
		gUnitOpt.mintLearned = 0
		' A puzzle gives no points.
		gUnitOpt.mintPoints = 0
		For intAbf = gNotify.Crossword_mintToEnter + 1 To mCAbfs.mintNCAbf
			With mCAbfs.mCAbf(intAbf)
				EvaluateWord(mCAbfs.mCAbf(intAbf), .WordIsCorrect(mField, genuTT.Cross) And .mintMis = 0)
			End With
		Next intAbf
	End Sub

	''' <summary>
	''' Each placed word is asked; a word whose marked track reads it and that was not found by
	''' "Vorsagen" is learned.
	''' </summary>
	Private Sub EvaluateSearchPuzzle()
		Dim intAbf As Integer
		gNotify.Evaluate_mintLearnSysNBox = 3
		gUnitOpt.mintAsked = 0
		gUnitOpt.mintLearned = 0
		' A puzzle gives no points.
		gUnitOpt.mintPoints = 0
		For intAbf = gNotify.Crossword_mintToEnter + 1 To mCAbfs.mintNCAbf
			With mCAbfs.mCAbf(intAbf)
				EvaluateWord(mCAbfs.mCAbf(intAbf), .WordIsCorrect(mField, genuTT.Search) And .mintMis = 0)
			End With
		Next intAbf
	End Sub

	Private Sub EvaluateWord(ByVal vCAbf As clsCrossAbf, ByVal vblnRight As Boolean)
		Dim objAbf As clsAbf = gAbfs.mAbf(vCAbf.mintIAbf)
		Dim intMis As Integer = 0
		If Not vblnRight Then intMis = Math.Max(1, vCAbf.mintMis)
		gUnitOpt.mintAsked = gUnitOpt.mintAsked + 1
		objAbf.mintTry = intMis + 1
		objAbf.mintMis = intMis * 100
		objAbf.mintTime = 0
		If vblnRight Then
			objAbf.mintBox = 4
			gUnitOpt.mintLearned = gUnitOpt.mintLearned + 1
		Else
			objAbf.mintBox = 0
		End If
	End Sub

	''' <summary>
	''' Crossword: share of the letter cells written; word search: share of the words found.
	''' </summary>
	Friend Sub CalcProgress()
		Dim shoWritten, shoTotal As Short
		Dim intAbf, intFound, intWords As Integer
		gUnitOpt.msngProgress = 0
		If gUnitOpt.meintTrainType = genuTT.Search Then
			For intAbf = gNotify.Crossword_mintToEnter + 1 To mCAbfs.mintNCAbf
				intWords = intWords + 1
				If mCAbfs.mCAbf(intAbf).mintCPosX <> 0 Or mCAbfs.mCAbf(intAbf).mintCPosY <> 0 Then intFound = intFound + 1
			Next intAbf
			If intWords > 0 Then gUnitOpt.msngProgress = CSng(100 * intFound / intWords)
		Else
			mField.CountSpaces(shoWritten, shoTotal)
			If shoTotal > 0 Then gUnitOpt.msngProgress = CSng(100 * shoWritten / shoTotal)
		End If
	End Sub
#End Region

#Region "Options, pause, auto save"
	Private Sub OptionsSet()
		Dim intIHalf As Integer
		gWinOpt.SetToFrm(Me, gNotify.Train_mblnContinueUnit)
		For intIHalf = 1 To 4
			mshoScAlX(intIHalf) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignQAbf)
			mshoScAlY(intIHalf) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignQAbf)
		Next intIHalf
		InitializeVP()
	End Sub

	Private Sub OptionsGet()
		gWinOpt.GetFromFrm(Me)
	End Sub

	''' <summary>
	''' Stops the stopwatch; PauseEnd adds the pause to the exam offset so it is no puzzle time.
	''' </summary>
	Private Sub PauseBegin()
		mStopWatchQA.SWPause()
		mdtmPauseBeginDate = Now
	End Sub

	Private Sub PauseEnd()
		gUnitOpt.ExamOffsetAdd(CInt(Now.Subtract(mdtmPauseBeginDate).TotalSeconds))
		mStopWatchQA.SWResume()
	End Sub

	Private Sub AutoSaveCheck()
		If gOptionsOpt.mblnAutoSaveUnit Then
			If Now.Subtract(gNotify.Train_mdtmSaveUnitDate).TotalSeconds >= 60 * gOptionsOpt.mshoAutoSaveUnitMin Then
				SaveVT3UnitLocal()
			End If
		End If
	End Sub
#End Region

#Region "Layout"
	''' <summary>
	''' The clue panel (crossword) or the search lists at the edge chosen in mmuTextPos, taking the
	''' share of the window chosen in mmuTextSize; the grid fills the rest.
	''' </summary>
	Private Sub MoveElements()
		Dim intTop As Integer = mnsMain.Bottom
		Dim intW As Integer = ClientRectangle.Width
		Dim intH As Integer = ClientRectangle.Height - intTop
		Dim intPos, intPct, intI As Integer
		Dim recPanel, recGrid As Rectangle

		If intW < Pix(33) Or intH < Pix(33) Then Exit Sub
		intPos = 3
		For intI = 0 To 3
			If mmuTextPos(intI).Checked Then intPos = intI
		Next intI
		intPct = 15
		For intI = 0 To 4
			If mmuTextSize(intI).Checked Then intPct = mintTEXT_SIZES(intI)
		Next intI
		' The search lists stand at the left or right only
		If gUnitOpt.meintTrainType = genuTT.Search And intPos > 1 Then intPos = 0

		If intPos <= 1 Then
			Dim intPanelW As Integer = Math.Max(Pix(150), intW * intPct \ 100)
			recPanel = New Rectangle(IIfInt(intPos = 0, 0, intW - intPanelW), intTop, intPanelW, intH)
			recGrid = New Rectangle(IIfInt(intPos = 0, intPanelW, 0), intTop, intW - intPanelW, intH)
		Else
			Dim intPanelH As Integer = Math.Max(Pix(90), intH * intPct \ 100)
			recPanel = New Rectangle(0, IIfInt(intPos = 2, intTop, intTop + intH - intPanelH), intW, intPanelH)
			recGrid = New Rectangle(0, IIfInt(intPos = 2, intTop + intPanelH, intTop), intW, intH - intPanelH)
		End If
		f3dCrossword.Bounds = recPanel
		f3dSearchPuzzle.Bounds = recPanel
		recGrid.Inflate(-Pix(4), -Pix(4))
		If recGrid.Width > 0 And recGrid.Height > 0 Then picCrossword.Bounds = recGrid

		If gUnitOpt.meintTrainType = genuTT.Search Then
			MoveSearchElements(recPanel.Width, recPanel.Height)
		Else
			MoveCrossElements(recPanel.Width, recPanel.Height, intPos <= 1)
		End If
	End Sub

	Private Sub MoveCrossElements(ByVal vintW As Integer, ByVal vintH As Integer, ByVal vblnVertical As Boolean)
		Dim intN, intI, intK As Integer
		Dim intGap As Integer = Pix(4)
		Dim intCharH As Integer = picSpecialChar.Height

		picSpecialChar.Bounds = New Rectangle(intGap, vintH - intCharH - intGap, vintW - 2 * intGap, intCharH)
		For intI = 0 To 3
			If mField.mblnDirec(intI) Then intN = intN + 1
		Next intI
		If intN = 0 Then Exit Sub
		Dim intAreaH As Integer = vintH - intCharH - 2 * intGap
		For intI = 0 To 3
			If mField.mblnDirec(intI) Then
				Dim recGroup As Rectangle
				If vblnVertical Then
					recGroup = New Rectangle(intGap, intGap + intK * intAreaH \ intN, vintW - 2 * intGap, intAreaH \ intN - intGap)
				Else
					recGroup = New Rectangle(intGap + intK * (vintW - intGap) \ intN, intGap, (vintW - intGap) \ intN - intGap, intAreaH - intGap)
				End If
				intK = intK + 1
				Dim intHead As Integer = cmdDirec(intI).Height + Pix(2)
				cmdDirec(intI).Location = New Point(recGroup.Left, recGroup.Top)
				lblWordsLeft(intI).Bounds = New Rectangle(recGroup.Left + cmdDirec(intI).Width + intGap, recGroup.Top + Pix(6), Math.Max(1, recGroup.Width - cmdDirec(intI).Width - intGap), lblWordsLeft(intI).Height)
				Dim recText As New Rectangle(recGroup.Left, recGroup.Top + intHead, recGroup.Width, Math.Max(Pix(10), recGroup.Height - intHead))
				lblShpTextBorder(intI).Bounds = recText
				recText.Inflate(-1, -1)
				vsbText(intI).Bounds = New Rectangle(recText.Right - vsbText(intI).Width, recText.Top, vsbText(intI).Width, recText.Height)
				picText(intI).Bounds = New Rectangle(recText.Left, recText.Top, Math.Max(1, recText.Width - vsbText(intI).Width), recText.Height)
			End If
		Next intI
	End Sub

	Private Sub MoveSearchElements(ByVal vintW As Integer, ByVal vintH As Integer)
		Dim intGap As Integer = Pix(8)
		Dim intInnerW As Integer = vintW - 2 * intGap
		Dim intListH As Integer = Math.Max(Pix(30), (vintH - 2 * lblToFind.Height - cmdAutoFind.Height - 6 * intGap) \ 2)

		lblToFind.Bounds = New Rectangle(intGap, intGap, intInnerW, lblToFind.Height)
		lstToFind.Bounds = New Rectangle(intGap, lblToFind.Bottom, intInnerW, intListH)
		cmdAutoFind.Bounds = New Rectangle(intGap, lstToFind.Bottom + intGap, intInnerW, cmdAutoFind.Height)
		cmdBackToSearch.Bounds = cmdAutoFind.Bounds
		lblFound.Bounds = New Rectangle(intGap, cmdAutoFind.Bottom + intGap, intInnerW, lblFound.Height)
		lstFound.Bounds = New Rectangle(intGap, lblFound.Bottom, intInnerW, Math.Max(Pix(30), vintH - lblFound.Bottom - intGap))
	End Sub

	''' <summary>
	''' The font size of the search lists, chosen in mmuFontSize.
	''' </summary>
	Private Sub SetFontSize()
		Dim intI As Integer
		Dim sngSize As Single = lstToFind.Font.Size
		For intI = 0 To 5
			If mmuFontSize(intI).Checked Then sngSize = msngFONT_SIZES(intI)
		Next intI
		lstToFind.Font = NewSecureFont(lstToFind.Font.Name, sngSize)
		lstFound.Font = lstToFind.Font
	End Sub
#End Region

#Region "Text panes"
	Private Sub picText_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles _picText_0.Layout, _picText_1.Layout, _picText_2.Layout, _picText_3.Layout
		Dim shoIPic As Short
		If mblnInitializeDone = False Or Me.Visible = False Then Exit Sub
		shoIPic = picText.GetIndex(DirectCast(sender, PictureBox))
		If mblnPicTextClear(shoIPic) Or mState.mintDispText(shoIPic) <= 0 Then Exit Sub
		If mVP(mshoHalfOfPic(shoIPic)).VEntry Is Nothing Then Exit Sub
		CalcVP(mshoHalfOfPic(shoIPic), -1, False)
	End Sub

	''' <summary>
	''' A click on a media symbol or a text plays it; a click on an info or sentence symbol shows
	''' the pane again with it.
	''' </summary>
	Private Sub picText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picText.MouseDown
		Dim shoIPic As Short = picText.GetIndex(DirectCast(sender, PictureBox))
		Dim shoHalf As Short = mshoHalfOfPic(shoIPic)
		Dim eintCheckFor As clsMedia.menuCheckFor
		Dim intCheck As Integer

		If mblnPicTextClear(shoIPic) Or mState.mintDispText(shoIPic) <= 0 Then Exit Sub
		If mVP(shoHalf).mintNPrin = 0 Then Exit Sub
		For intCheck = 1 To 2
			eintCheckFor = IIf(intCheck = 1, clsMedia.menuCheckFor.Symbol, clsMedia.menuCheckFor.Text)
			Select Case clsMedia.PlayMediaOrInfo(gVF, mVP(shoHalf), mHalf(shoHalf).mshoLang, e.X - mintInsetX_Px, e.Y + mVP(shoHalf).mintCurTop - mintInsetY_Px, e.Button, eintCheckFor, Me)
				Case clsMedia.menuResult.MediaPlayed
					Exit For
				Case clsMedia.menuResult.SymbolInf, clsMedia.menuResult.SymbolPhr
					CalcVP(shoHalf, -1, False)
					Exit For
			End Select
		Next intCheck
	End Sub

	Private Sub picText_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picText.MouseMove
		Try
			Dim shoIPic As Short = picText.GetIndex(DirectCast(sender, PictureBox))
			If mblnPicTextClear(shoIPic) Or mState.mintDispText(shoIPic) <= 0 Then Exit Sub
			mVP(mshoHalfOfPic(shoIPic)).Pic_MouseMove(picText(shoIPic), e, mintInsetX_Px, mintInsetY_Px, True, gUnitOpt.mblnHapiUse)
		Catch exc As Exception
			' A pane being cleared may not hold a layout any more
		End Try
	End Sub
#End Region

End Class
