''' <summary>
''' Holds eight Label fields and one PictureBox field as plain references, with no behaviour of its
''' own.
''' </summary>
Friend Class clsCrossFieldCalcDisplay

	Friend lblAttemptCur As Label
	Friend lblAttemptBest As Label
	Friend lblEnteredCur As Label
	Friend lblEnteredBest As Label
	Friend lblCrossingsCur As Label
	Friend lblCrossingsBest As Label
	Friend lblFieldCountCur As Label
	Friend lblFieldCountBest As Label
	Friend picPreview As PictureBox

End Class
