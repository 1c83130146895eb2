#Region "Option ..."
#If Not DEBUGGING = 1 Then
Option Explicit On
Option Strict On
#End If
#End Region

#Region "Imports ..."
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmConnect
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Managed parts are released only when Disposing is True; the base Dispose below must run in
	''' both cases.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			' components stays Nothing when no designer component was added to a container, so it
			' is checked first.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Called on every path so the form's own handle and resources are always released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Not declared WithEvents, so its events cannot be handled with a Handles clause.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkShowCorrLink As System.Windows.Forms.CheckBox
	Public WithEvents cmdExamEval As System.Windows.Forms.Button
	Public WithEvents cmdMixWords As System.Windows.Forms.Button
	Public WithEvents _lblLinInfoHor_5 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoHor_4 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoHor_3 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoHor_2 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoHor_1 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoHor_0 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoVert_5 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoVert_4 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoVert_3 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoVert_2 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoVert_1 As System.Windows.Forms.Label
	Public WithEvents _lblLinInfoVert_0 As System.Windows.Forms.Label
	Public WithEvents _lblInfoCapt_1 As System.Windows.Forms.Label
	Public WithEvents _lblInfoCapt_0 As System.Windows.Forms.Label
	Public WithEvents _lblInfoCapt_2 As System.Windows.Forms.Label
	Public WithEvents _lblInfoCapt_3 As System.Windows.Forms.Label
	Public WithEvents _lblInfoCapt_4 As System.Windows.Forms.Label
	Public WithEvents _lblInfoCapt_5 As System.Windows.Forms.Label
	Public WithEvents _lblInfo_2 As System.Windows.Forms.Label
	Public WithEvents _lblInfo_3 As System.Windows.Forms.Label
	Public WithEvents _lblInfo_4 As System.Windows.Forms.Label
	Public WithEvents _lblInfo_1 As System.Windows.Forms.Label
	Friend WithEvents _lblInfo_0 As System.Windows.Forms.Label
	Friend WithEvents _lblInfo_5 As System.Windows.Forms.Label
	Friend WithEvents lblShpInfo As System.Windows.Forms.Label
	Friend WithEvents f3dInfo As System.Windows.Forms.Panel
	Friend WithEvents _cmdQA_1 As System.Windows.Forms.Button
	Friend WithEvents _cmdQA_2 As System.Windows.Forms.Button
	Friend WithEvents _cmdQA_0 As System.Windows.Forms.Button
	Friend WithEvents cmdReplay As System.Windows.Forms.Button
	Friend WithEvents cmdSolve2 As System.Windows.Forms.Button
	Friend WithEvents cmdSolve As System.Windows.Forms.Button
	Friend WithEvents cmdRecord As System.Windows.Forms.Button
	Friend WithEvents cmdRight2 As System.Windows.Forms.Button
	Friend WithEvents cmdHint As System.Windows.Forms.Button
	Friend WithEvents cmdRight As System.Windows.Forms.Button
	Friend WithEvents cmdWrong As System.Windows.Forms.Button
	Friend WithEvents cmdWrong2 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddSent_3 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddSent_1 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddInfo_3 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddInfo_1 As System.Windows.Forms.Button
	Friend WithEvents cmdLearned As System.Windows.Forms.Button
	Friend WithEvents cmdLearned2 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddSent_0 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddSent_2 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddInfo_0 As System.Windows.Forms.Button
	Friend WithEvents _cmdAddInfo_2 As System.Windows.Forms.Button
	Friend WithEvents f3dControls As System.Windows.Forms.Panel
	Friend WithEvents _vsbText_1 As System.Windows.Forms.VScrollBar
	Friend WithEvents picBox As System.Windows.Forms.PictureBox
	Friend WithEvents tmrExam As System.Windows.Forms.Timer
	Friend WithEvents tmrMedia As System.Windows.Forms.Timer
	Friend WithEvents picAvi As System.Windows.Forms.PictureBox
	Friend WithEvents _picText_1 As System.Windows.Forms.PictureBox
	Friend WithEvents picConnect As System.Windows.Forms.PictureBox
	Friend WithEvents imgBitmap As System.Windows.Forms.PictureBox
	Friend WithEvents _lblKeyCode_1 As System.Windows.Forms.Label
	Friend WithEvents _lblShpMC_1 As System.Windows.Forms.Label
	Friend WithEvents _lblShpMC_0 As System.Windows.Forms.Label
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents cmdAddInfo As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents cmdAddSent As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents cmdQA As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents lblInfo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents lblInfoCapt As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents lblKeyCode As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents lblLinInfoHor As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents lblLinInfoVert As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents lblShpMC As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents picText As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	'UPGRADE_ARRAY: Form control array was converted to a standard module control array. Click for more information. "ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Friend WithEvents vsbText As Microsoft.VisualBasic.Compatibility.VB6.VScrollBarArray
	Friend WithEvents mnsMain As System.Windows.Forms.MenuStrip
	Friend WithEvents mmuUnit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuSettings As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuInfo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuCancel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuOptions As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents rtfDisplay As System.Windows.Forms.RichTextBox
	Friend WithEvents imlRecReplay As System.Windows.Forms.ImageList
	Friend WithEvents imlInfoSent As System.Windows.Forms.ImageList
	Friend WithEvents imlView As System.Windows.Forms.ImageList
	Friend WithEvents _lblImgInfoCapt_5 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_4 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_3 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_2 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_1 As System.Windows.Forms.Label
	Friend WithEvents _lblImgInfoCapt_0 As System.Windows.Forms.Label
	Friend WithEvents imlInfoCapt As System.Windows.Forms.ImageList
#End Region
	
#Region "Constants: Identifier for the accompanying form!"
	''' <summary>
	''' Fixed identifier of this form for the modForms routines; it must stay
	''' modForms.genuForm.Connect for this form to be found.
	''' </summary>
	Private Const meintForm As modForms.genuForm = modForms.genuForm.Connect
#End Region
	
#Region "Variables: Initialization/Activation"
	''' <summary>
	''' Both flags start False on each new instance.
	''' </summary>
	Private mblnInitializeDone As Boolean
	Private mblnActivated As Boolean
#End Region
	
#Region "Variables: Views"
	Private Const mstrIMAGE_KEY_VIEW_LEFT As String = "ViewLeft.bmp"
	''' <summary>
	''' Visual Basic identifiers ignore case, so this constant can also be referred to as
	''' mstrIMAGE_KEY_VIEW_BOTH.
	''' </summary>
	Private Const mstriMAGE_KEY_VIEW_BOTH As String = "ViewBoth.bmp"
	Private Const mstrIMAGE_KEY_VIEW_RIGHT As String = "ViewRight.bmp"
	''' <summary>
	''' These are variables despite the upper-case names: they start as Nothing and can be
	''' reassigned at run time.
	''' </summary>
	Private mstrKEYS_ALPHA_LEFT As String
	Private mstrKEYS_ALPHA_RIGHT As String
	Private mstrKEYS_NUM_LR As String
#End Region
	
#Region "Variables: classes and objects"
	Private mUnitStat As clsUnitStat
	Private mStopWatchQ As clsStopWatch
	Private mStopWatchQA As clsStopWatch
	'Access by frmOptions > frmGridSort after realize learning view changed
	Friend mGraphStateLearn As clsGraphState
	Private mControlBlock As clsControlBlock
	''' <summary>
	''' Arrays declared without bounds are Nothing until they are dimensioned, and indexing one
	''' earlier throws NullReferenceException; this holds for every such array in this form.
	''' </summary>
	Private mHalf() As clsHalf
	Friend mHalfExts As clsHalfExts
	Private mVP() As clsVP
	''' <summary>
	''' Integer fields here start at 0 until assigned.
	''' </summary>
	Private mintMVP As Integer
	'UPGRADE_NOTE: AbfForm wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private mAbfForm As clsAbfForm
	Private mGraphData As clsGraphData
	Private mExam As clsExam
	'Access in frmConnectQU, frmConnectAN
	Friend mToAsk As clsToAsk
	'Access by frmConnectQU, frmConnectAN, frmOptions
	Friend mLearnSys As clsSys
	'Access by frmConnectAN
	Friend mScreens As clsConnScreens
	Private mWavRecording As clsWavRecording
#End Region
	
#Region "Variables: activities"
	Private mintHalfOfQU As Integer
	Private mintHalfOfAN As Integer
	Private mshoCcWin() As Short
	''' <summary>
	''' The two values must stay distinct so that 1 and 2 can be told apart.
	''' </summary>
	Private Const mshoMC1 As Short = 1
	Private Const mshoMC2 As Short = 2
	Private mstrSolveText As String
	Private mstrContText As String
	Private mshoCorrectLink() As Short
	Private mshoSolved As Short
	''' <summary>
	''' Both separators are the same character Chr(0), so a string joined with one of them can also
	''' be split with the other.
	''' </summary>
	Private Const mstrFIP_SEP As String = Chr(0)
	Private Const mstrMED_SIGN_SEP As String = Chr(0)
	''' <summary>
	''' The three limits and the three current values below all start at 0.
	''' </summary>
	Private mintExpMax As Integer
	Private mintExpNorm As Integer
	Private mintExpMin As Integer
	Private mintIFS1 As Integer
	Private mintCurExpMin As Integer
	Private mintCurExpNorm As Integer
	Private mintCurExpMax As Integer
	Private mshoScAlX() As Short
	Private mshoScAlY() As Short
	Private mshoNPicLoaded As Short
	Private mshoLinkLR() As Short
	Private mblnHintGiven() As Boolean
	Private mintDelayHalf() As Integer
	'Variables button click link
	Private mshoLinkFrom As Short
	Private mshoLinkTo As Short
	Private mshoLastLinkFrom As Short
	Private mshoLastLinkTo As Short
	''' <summary>
	''' A Date field starts at Date.MinValue until assigned.
	''' </summary>
	Private mdtmLastBreakDate As Date
	'Got  On mblnPauseBeginStack (mblnPaused) / Off mblnPauseBeginStack (mblnPaused)
	Private mdtmPauseBeginDate As Date ' Date value like 0:00:00'
	''' <summary>
	''' Starts False, like every Boolean field here.
	''' </summary>
	Private mblnPauseBeginStack As Boolean ' Pause Off until and while first key is pressed
	Private mblnStopWatchQWasPaused As Boolean
	Private mblnStopWatchQAWasPaused As Boolean
	Private mintInsetX_Px() As Integer
	Private mintInsetY_Px() As Integer
	''' <summary>
	''' The two indexes must stay different, 0 and 1, so that each one selects its own element.
	''' </summary>
	Private Const mshoPIC_Q As Short = 0
	Private Const mshoPIC_A As Short = 1
	Private mintAbfRan() As Integer
	Private mintNAbfRan As Integer
	Private mshoThisConAn As Short
	Private mshoThisConAnW As Short
	Private mshoThisConQuW As Short
	Private mshoThisConQuR As Short
	Private mshoThisConQu As Short
	Private mshoThisConAnR As Short
	Private mshoThisConPic As Short
	Private mshoPicOfHalf() As Short
	Private mintHalfOfPic() As Integer
	Private mshoPicAnOffset As Short
	Private mshoHalfAnOffset As Short
	Private mblnAnswerVisible As Boolean
	Private mblnAbfRunning As Boolean
	Private mblnViewGen() As Boolean
	Private mblnViewNow() As Boolean
	Private mintMouseX_Px As Integer
	Private mintMouseY_Px As Integer
	Private mintNScreens As Integer
	Private mintIScreen As Integer
	Private mblnPerCentActive As Boolean
	Private mblnLastRecByHAPI As Boolean
	Private mintLineWidth As Integer
	Private mintDotWidth_Px As Integer
	Private mintDotHeight_Px As Integer
	Private mintDotMidX_Px() As Integer
	Private mintDotMidY_Px() As Integer
	Private mblnChangingVsb As Boolean
	Private mblnPicConnectClear As Boolean
	Private mblnPicTextClear() As Boolean
	''' <summary>
	''' A plain array, unlike the compatibility control arrays above; it is Nothing until filled,
	''' and the six designer labels _lblImgInfoCapt_0 to _lblImgInfoCapt_5 are separate fields.
	''' </summary>
	Private lblImgInfoCapt() As System.Windows.Forms.Label
#End Region
	
#Region "Variables to store settings to class clsAbfForm"
	' The values of properties are stored in variables
	' before AbfForm is associated with this form.
	' This is needed to initialize AbfForm before the user
	' changes properties in this form.
	' Also storing in local variables is faster than accessing AbfForm properties,
	' since AbfForm properties are accessed through class clsAbfForm.
	'UPGRADE_NOTE: AbfForm_FirstCharacter wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private mblnAbfForm_FirstCharacter As Boolean
#End Region
	'Storing the current view to restore all views identically when returning from the options form
	Friend mshoViewQA As Short
End Class
