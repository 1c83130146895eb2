''' <summary>
''' Evaluates a finished unit: the learning results of its vocabularies go to gResults (value,
''' first and last learned, units), a tutorial unit moves its vocabularies on, and the user's data
''' are saved. Shows what was learned.
''' </summary>
Friend Class frmEvaluate
	Inherits System.Windows.Forms.Form

	' A vocabulary whose value reaches this counts as known in the tutorial
	Private Const mintVALUE_KNOWN As Integer = 50

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub frmEvaluate_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
		If Not Me.Visible Then Exit Sub
		If Not gNotify.Evaluate_mblnEvaluationMade Then
			Evaluate()
		End If
		SecureSetFocus(cmdOK)
	End Sub

	''' <summary>
	''' The value of a vocabulary in a unit, 0 to 100: 100 minus its mistakes per try (a wrong
	''' answer counts 100).
	''' </summary>
	Private Shared Function ValueOf(ByVal vintMis As Integer, ByVal vintTry As Integer) As Integer
		Return MinMaxInt(100 - CInt(vintMis / MaxInt(vintTry, 1)), 0, 100)
	End Function

	''' <summary>
	''' Writes the results of the items learned in the unit (box above
	''' gNotify.Evaluate_mintLearnSysNBox); the parts of a split vocabulary count together.
	''' </summary>
	Private Sub Evaluate()
		Dim intI As Integer
		Dim intVocID As Integer
		Dim intValue As Integer
		Dim intSumValue As Integer = 0
		Dim intNLearned As Integer = 0
		Dim intToday As Integer = IntOfDtm(Now)
		Dim dicMis As New Dictionary(Of Integer, Integer)
		Dim dicTry As New Dictionary(Of Integer, Integer)
		Dim dicLearned As New Dictionary(Of Integer, Boolean)
		Dim objEvalKnown As New clsAbfEvals
		Dim objEvalWrong As New clsAbfEvals
		Try
			MousePointerHourglass()
			gVF.CalcVocIDMax(gResults)
			For intI = 1 To gAbfs.Count
				With gAbfs.mAbf(intI)
					If .mintVocID > 0 Then
						If Not dicLearned.ContainsKey(.mintVocID) Then
							dicMis(.mintVocID) = 0
							dicTry(.mintVocID) = 0
							dicLearned(.mintVocID) = True
						End If
						dicMis(.mintVocID) += .mintMis
						dicTry(.mintVocID) += .mintTry
						If .mintBox <= gNotify.Evaluate_mintLearnSysNBox Then dicLearned(.mintVocID) = False
					End If
				End With
			Next intI

			For Each intVocID In dicLearned.Keys
				If dicLearned(intVocID) And intVocID <= gResults.intNResult Then
					intValue = ValueOf(dicMis(intVocID), dicTry(intVocID))
					If gResults.sngFirstLearned(intVocID) = 0 Then gResults.sngFirstLearned(intVocID) = intToday
					gResults.sngLastLearned(intVocID) = intToday
					' The average weighs the earlier units, at most four of them, against this one
					gResults.bytWeightAvg(intVocID) = CByte((CInt(gResults.bytWeightAvg(intVocID)) * MinInt(gResults.shoUnits(intVocID), 4) + intValue) \ (MinInt(gResults.shoUnits(intVocID), 4) + 1))
					gResults.bytValue(intVocID) = CByte(intValue)
					If gResults.shoUnits(intVocID) < Short.MaxValue Then gResults.shoUnits(intVocID) = CShort(gResults.shoUnits(intVocID) + 1)
					intNLearned += 1
					intSumValue += intValue
					If intValue >= mintVALUE_KNOWN Then
						objEvalKnown.Add(intVocID)
					Else
						objEvalWrong.Add(intVocID)
					End If
				End If
			Next intVocID

			If gUnitOpt.mblnThisIsTutUnit Then
				gTutorial.WriteToAsk(gVF, gResults, objEvalKnown, False, 1, False)
				gTutorial.WriteToAsk(gVF, gResults, objEvalWrong, True, 1, False)
				gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
			Else
				gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
			End If
			gNotify.Evaluate_mblnEvaluationMade = True

			lblLearned.Text = CultStr(intNLearned)
			lblValue.Text = IIfStr(intNLearned > 0, CultStr(CInt(intSumValue / MaxInt(intNLearned, 1))) & "%", "")
			lblPoints.Text = CultStr(gUnitOpt.mintPoints)
			lblTime.Text = CultStr(gUnitOpt.mintTimeSum \ 6000) & ":" & Format((gUnitOpt.mintTimeSum \ 100) Mod 60, "00")
		Catch exc As Exception
			ErrorMsg(genuErrorLevel.High, exc)
		Finally
			MousePointerDefault()
		End Try
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

End Class
