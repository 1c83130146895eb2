Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Before the first activation of a unit the form's queue, learning system and box counts are
	''' linked with gAbfs: a new unit hands its own to gAbfs (so that they are saved with the
	''' unit), a continued unit takes back the ones gAbfs kept or loaded.
	''' </summary>
	Protected Overrides Sub OnActivated(ByVal e As EventArgs)
		If Not mblnActivated Then
			If gNotify.Train_mblnContinueUnit And gUnitOpt.mshoLearnMode = 0 Then
				If Not gAbfs.mUnitToAsk Is Nothing Then mToAsk = gAbfs.mUnitToAsk
				If Not gAbfs.mUnitLearnSys Is Nothing Then mLearnSys = gAbfs.mUnitLearnSys
				If Not gAbfs.mUnitGraphState Is Nothing Then mGraphStateLearn = gAbfs.mUnitGraphState
			End If
			If gNotify.Train_mblnStartUnit Or gNotify.Train_mblnContinueUnit Then
				gAbfs.mUnitToAsk = mToAsk
				gAbfs.mUnitLearnSys = mLearnSys
				gAbfs.mUnitGraphState = mGraphStateLearn
			End If
		End If
		MyBase.OnActivated(e)
	End Sub

	''' <summary>
	''' Lays out the panes in the client area: question and answer side by side with their scroll
	''' bars, below them the choice and HAPI pane, then the input row with the special characters,
	''' and at the bottom the box graph (or media), the control panel (or the Superlearning
	''' buttons) and the statistics. Sets the insets of the text panes.
	''' </summary>
	Private Sub Positions()
		Dim intGap As Integer = Pix(8)
		Dim intInset As Integer = Pix(4)
		Dim intW, intTop, intBottom As Integer
		Dim intPaneW, intPaneH As Integer
		Dim intVsbW As Integer
		Dim intMCH As Integer
		Dim intInputH As Integer
		Dim intBottomH As Integer
		Dim intY As Integer
		Dim intX As Integer
		Dim intPic As Integer
		Dim intSuperW As Integer
		Dim cmdSuper As Button

		Try
			intW = Me.ClientSize.Width
			intTop = mnsMain.Bottom + intGap
			intBottom = Me.ClientSize.Height - intGap
			intVsbW = vsbText(mshoPicQU).Width

			' Bottom row: as high as its highest panel
			intBottomH = MaxInt(MaxInt(f3dControls.Height, f3dInfo.Height), Pix(129))
			intInputH = IIfInt(mintRtfTransH_Px > 0, mintRtfTransH_Px, rtfInput.Height)
			intMCH = MaxInt((intBottom - intTop - intBottomH - intInputH) \ 5, Pix(49))
			intPaneH = MaxInt(intBottom - intTop - intBottomH - intInputH - intMCH - 3 * intGap, Pix(40))
			intPaneW = MaxInt((intW - 3 * intGap) \ 2 - intVsbW, Pix(40))

			' Question and answer
			picText(mshoPicQU).SetBounds(intGap, intTop, intPaneW, intPaneH)
			vsbText(mshoPicQU).SetBounds(intGap + intPaneW, intTop, intVsbW, intPaneH)
			picText(mshoPicAN).SetBounds(2 * intGap + intPaneW + intVsbW, intTop, intPaneW, intPaneH)
			vsbText(mshoPicAN).SetBounds(2 * intGap + 2 * intPaneW + intVsbW, intTop, intVsbW, intPaneH)

			' Choices and HAPI share the row below
			intY = intTop + intPaneH + intGap
			picText(mshoPicMC).SetBounds(intGap, intY, intW - 2 * intGap - intVsbW, intMCH)
			vsbText(mshoPicMC).SetBounds(intW - intGap - intVsbW, intY, intVsbW, intMCH)
			picText(mshoPicHAPI).SetBounds(intGap, intY, intW - 2 * intGap, intMCH)

			For intPic = 0 To 3
				mintInsetX_Px(intPic) = intInset
				mintInsetY_Px(intPic) = intInset
			Next intPic

			' Input row with the special characters and the answer line count
			intY = intY + intMCH + intGap
			PositionsWriteSpecialChar(intGap, intY, intW - 2 * intGap, 0, intInputH, Not gUnitOpt.mblnHasCont1, intGap)

			' Bottom row: graph and media left, controls in the middle, statistics right
			intY = intY + intInputH + intGap
			picBox.SetBounds(intGap, intY, MaxInt(picBox.Width, Pix(173)), intBottomH)
			picAvi.SetBounds(picBox.Left, picBox.Top, picBox.Width, picBox.Height)
			imgBitmap.SetBounds(picBox.Left, picBox.Top, picBox.Width, picBox.Height)
			rtfDisplay.SetBounds(picBox.Left, picBox.Top, picBox.Width, picBox.Height)
			f3dInfo.SetBounds(intW - intGap - f3dInfo.Width, intY, f3dInfo.Width, intBottomH)
			intX = picBox.Right + (f3dInfo.Left - picBox.Right - f3dControls.Width) \ 2
			f3dControls.SetBounds(MaxInt(intX, picBox.Right + intGap), intY, f3dControls.Width, f3dControls.Height)

			' The Superlearning buttons take the place of the control panel, in one row
			intSuperW = cmdSuperLearned.Width
			intX = MaxInt(picBox.Right + (f3dInfo.Left - picBox.Right - 4 * intSuperW) \ 2, picBox.Right + intGap)
			For Each cmdSuper In New Button() {cmdSuperLearned, cmdSuperWrong, cmdSuperRight, cmdSuperPauseResume}
				cmdSuper.SetBounds(intX, intY + (intBottomH - cmdSuper.Height) \ 2, intSuperW, cmdSuper.Height)
				cmdSuper.Visible = (meintExactTrainType = menuExactTrainType.Super)
				intX += intSuperW
			Next cmdSuper
			f3dControls.Visible = (meintExactTrainType <> menuExactTrainType.Super)

			f3dInfo.Visible = gOptionsOpt.mblnShowStat
			If Not picAvi.Visible And Not imgBitmap.Visible And Not rtfDisplay.Visible Then
				picBox.Visible = gOptionsOpt.mblnShowBox Or gUnitOpt.mshoLearnMode = 1
			End If

			' The box graph fits the new size once it was made for the unit
			If gUnitOpt.mshoLearnMode = 0 And mGraphData.mintNBox >= 0 Then
				mGraphData.Calc(gGraphStyleLearn, mLearnSys.mintNBox, False, False, picBox.ClientRectangle.Width, picBox.ClientRectangle.Height, picBox.BackColor, clsGraphData.genuGrFeed.MarkSelBox)
			End If
			picBox.Invalidate()
		Catch ex As Exception
			ErrorMsg(genuErrorLevel.High, ex, "", "")
		End Try
	End Sub

	''' <summary>
	''' Makes the flying text of the dragged choice (mintActiveMChoice) in picDrag: the choice's
	''' text in the font of the choice pane, sized to fit, with the grab point under the mouse. Shows
	''' nothing when no choice is active.
	''' </summary>
	Private Sub FormatMChoiceDrag()
		Dim objFillIns As clsFillIns
		Dim strText As String
		Try
			objFillIns = mVP(1).FillIns
			If objFillIns Is Nothing Then Exit Sub
			If mintActiveMChoice < 1 Or mintActiveMChoice > objFillIns.mintNFillChoice Then Exit Sub

			' The choice is kept in voc format; the flying text shows it without the markup.
			strText = System.Text.RegularExpressions.Regex.Replace(objFillIns.mFillChoice(mintActiveMChoice).mstrText, "\[[^\]]*\]", "")
			With mPicDrag
				.mstrText = Trim(strText)
				.mfnt = picText(mshoPicMC).Font
				.mcolText = gColors(clsColors.menuType.SystemControlText)
				.mcolBack = gColors(clsColors.menuType.GapCurRTF)
			End With

			Using g As Graphics = picDrag.CreateGraphics()
				picDrag.Size = mPicDrag.RequiredSize(g)
			End Using
			picDrag.Location = New Point(mintDragFormX_Px - mintDragGapX_Px, mintDragFormY_Px - mintDragGapY_Px)
			picDrag.Visible = True
			picDrag.BringToFront()
			picDrag.Invalidate()
		Catch ex As Exception
			ErrorMsg(genuErrorLevel.High, ex, "", "")
		End Try
	End Sub

End Class
