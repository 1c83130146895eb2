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
#End Region
	
#Region "Constants: Identifier for the accompanying form!"
	''' <summary>
	''' Fixed identifier of this form for the modForms routines; it must stay
	''' modForms.genuForm.Connect for this form to be found.
	''' </summary>
	Private Const meintForm As modForms.genuForm = modForms.genuForm.Connect
#End Region
	
#Region "Variables: Initialization/Activation"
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
	''' <summary>
	''' Integer fields here start at 0 until assigned.
	''' </summary>
	Private mintMVP As Integer
	'UPGRADE_NOTE: AbfForm wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Private mAbfForm As clsAbfForm
#End Region
	
#Region "Variables: activities"
	''' <summary>
	''' The two values must stay distinct so that 1 and 2 can be told apart.
	''' </summary>
	Private Const mshoMC1 As Short = 1
	Private Const mshoMC2 As Short = 2
	Private mstrContText As String
	''' <summary>
	''' Both separators are the same character Chr(0), so a string joined with one of them can also
	''' be split with the other.
	''' </summary>
	Private Const mstrFIP_SEP As String = Chr(0)
	Private Const mstrMED_SIGN_SEP As String = Chr(0)
	''' <summary>
	''' The two indexes must stay different, 0 and 1, so that each one selects its own element.
	''' </summary>
	Private Const mshoPIC_Q As Short = 0
	Private Const mshoPIC_A As Short = 1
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
End Class
