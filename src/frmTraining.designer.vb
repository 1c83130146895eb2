<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form
#Region "Vom Windows Form Designer generierter Code "
	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Wird vom Windows Form Designer benötigt.
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdSuperPauseResume As System.Windows.Forms.Button
	Public WithEvents cmdSuperRight As System.Windows.Forms.Button
	Public WithEvents cmdSuperWrong As System.Windows.Forms.Button
	Public WithEvents cmdSuperLearned As System.Windows.Forms.Button
	Public WithEvents picBox As System.Windows.Forms.PictureBox
	Public WithEvents _picText_4 As System.Windows.Forms.PictureBox
	Public WithEvents cmdReplay As System.Windows.Forms.Button
	Public WithEvents cmdSolve2 As System.Windows.Forms.Button
	Public WithEvents cmdSolve As System.Windows.Forms.Button
	Public WithEvents cmdRecord As System.Windows.Forms.Button
	Public WithEvents cmdRight2 As System.Windows.Forms.Button
	Public WithEvents cmdRight As System.Windows.Forms.Button
	Public WithEvents cmdWrong As System.Windows.Forms.Button
	Public WithEvents cmdWrong2 As System.Windows.Forms.Button
	Public WithEvents _cmdAddSent_3 As System.Windows.Forms.Button
	Public WithEvents _cmdAddSent_1 As System.Windows.Forms.Button
	Friend WithEvents rtfInput As System.Windows.Forms.RichTextBox
	Friend WithEvents mnsMain As System.Windows.Forms.MenuStrip
	Friend WithEvents mmuUnit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuCancel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuSettings As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuOptions As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuSelStyle As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _mmuStyle_0 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuTut As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuTutRemove As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuInfo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuSepFontMap As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents _mmuFontMap_1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents rtfDisplay As System.Windows.Forms.RichTextBox
	Friend WithEvents imlInfoSent As System.Windows.Forms.ImageList
	Friend WithEvents imlRecReplay As System.Windows.Forms.ImageList
	Friend WithEvents _lblImgInfoCapt_0 As System.Windows.Forms.Label
	Friend WithEvents imlInfoCapt As System.Windows.Forms.ImageList
	Friend WithEvents _lblImgInfoCapt_5 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_4 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_3 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_2 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_1 As System.Windows.Forms.Label
#End Region 

	Private Const meintForm As modForms.genuForm = modForms.genuForm.Training
	Private mblnInitializeDone As Boolean
	Private mblnActivated As Boolean
	Private Const mshoNO_INPUT_CODE As Short = 101
	Private mstrKEY_CHOICE As String
	Private mUnitStat As clsUnitStat
	Private mAbfForm As clsAbfForm
	Private mGraphData As clsGraphData
	Friend mFillInsOfAbf() As clsFillIns
	Private mActiveFillIn As clsFillIn
	Private mLastActiveFillIn As clsFillIn
	Private mAbfCur As clsAbf
	Private mWavRecording As clsWavRecording
	Private mintAbfIndex As Integer
	Private mIndex As clsIndex
	Private mstrIndexPathFile As String
	Private mshoPicHAPI As Short
	Private mshoPicAN As Short
	Private mshoPicQU As Short
	Private mshoPicMC As Short
	Private mshoPicTR As Short
	Private mstrSolveText As String
	Private mblnAnswerVisible As Boolean
	Private mintUnSolved As Integer
	Private mintUnFated As Integer
	Private mstrTMFate As String
	Private mshoMajFate As Short
	Private mintNMmuStyle As Integer
	Private mintMMmuStyle As Integer
	Private mintCurStyleAbf As Integer
	Private mblnTrainingRunning As Boolean
	Private mdtmLastBreakDate As Date
	Private mintExpMin As Integer
	Private mintExpNorm As Integer
	Private mintExpMax As Integer
	Private mintCurExpMin As Integer
	Private mintCurExpNorm As Integer
	Private mintCurExpMax As Integer
	Private mblnShowSpChEngaged As Boolean
	Private mintRtfTransW_Px As Integer
	Private mintRtfTransL_Px As Integer
	Private mintRtfTransT_Px As Integer
	Private mintRtfTransH_Px As Integer
	Private mblnMouseDownWasOnGap As Boolean
	Private mintMouseDownActivatedMChoice As Integer
	Private mblnFocusOnCmds As Boolean
	Private mdtmPauseBeginDate As Date
	Private mblnTmrExamEnabled As Boolean
	Private mblnTmrSuperEnabled As Boolean
	Private mdtmLastKeyDate As Date
	Private mdblKeyTimeSub As Double
	Private mintDragPicQX_Px As Integer
	Private mintDragFormX_Px As Integer
	Private mintDragGapX_Px As Integer
	Private mintDragGapY_Px As Integer
	Private mintDragFormY_Px As Integer
	Private mintDragPicQY_Px As Integer
	Private mblnDraggedToQ As Boolean
	Private mshoSuperFate As Short
	Private mblnUnitCancelled As Boolean
	Private mblnSolveHAPI As Boolean
	Private mblnPerCentActive As Boolean
	Private mblnLastRecByHAPI As Boolean
	Private meintExactTrainType As menuExactTrainType
	Private mintChangingVsb As Integer
	Private mintToDoIntoBox As Integer
	Private mblnToDoRSUnitNoMatch As Boolean
	Private mintSuperIndex As Integer
	Private mdtmSuperStartDate As Date
	Private mintActiveMChoice As Integer
	Private mblnStopWatchQWasPaused As Boolean
	Private mblnStopWatchQAWasPaused As Boolean
	Private mshoFate As Short
	Private mblnTransTask As Boolean
End Class
