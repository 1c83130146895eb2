Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmTextFile
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Managed components are released only when disposing is True; on the finalizer path they may
	''' already be finalized, so only the base class cleans up.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			' components stays Nothing when the designer created no component that needs the
			' container.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Called in both paths so the base Form always releases its own resources.
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdPreview As System.Windows.Forms.Button
	Public WithEvents lblLastText As System.Windows.Forms.Label
	Public WithEvents lblFirstText As System.Windows.Forms.Label
	Public WithEvents lblCont As System.Windows.Forms.Label
	Public WithEvents lblContInsert As System.Windows.Forms.Label
	Public WithEvents txtLast As System.Windows.Forms.TextBox
	Public WithEvents txtFirst As System.Windows.Forms.TextBox
	Public WithEvents cboCont As System.Windows.Forms.ComboBox
	Public WithEvents txtCont As System.Windows.Forms.TextBox
	Public WithEvents cmdTipp As System.Windows.Forms.Button
	Public WithEvents cmdStandard As System.Windows.Forms.Button
	''' <summary>
	''' Import mode: replaces the existing vocabulary instead of appending to it.
	''' </summary>
	Public WithEvents optOverwrite As System.Windows.Forms.RadioButton
	Public WithEvents optAppend As System.Windows.Forms.RadioButton
	Public WithEvents f3dLoadMode As System.Windows.Forms.Panel
	Public WithEvents chkMedMark As System.Windows.Forms.CheckBox
	Public WithEvents chkShowMed As System.Windows.Forms.CheckBox
	Public WithEvents cboMedMarkStyle As System.Windows.Forms.ComboBox
	Public WithEvents cboMedStyle As System.Windows.Forms.ComboBox
	Public WithEvents cboGapMarkStyle As System.Windows.Forms.ComboBox
	''' <summary>
	''' Raw user text; the validated count is kept in mTxtPreviewChar, with mintPREF_PREVIEW_CHAR as
	''' the preferred value.
	''' </summary>
	Public WithEvents txtPreviewChar As System.Windows.Forms.TextBox
	Public WithEvents cboGapStyle As System.Windows.Forms.ComboBox
	Public WithEvents chkUseSep As System.Windows.Forms.CheckBox
	Public WithEvents chkGapMark As System.Windows.Forms.CheckBox
	Public WithEvents _chkShowAdd_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkShowAdd_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkShowAdd_3 As System.Windows.Forms.CheckBox
	Public WithEvents f3dShowAdd As System.Windows.Forms.Panel
	Public WithEvents _chkShowAdd_0 As System.Windows.Forms.CheckBox
	Public WithEvents chkGapLen As System.Windows.Forms.CheckBox
	''' <summary>
	''' Raw user text; read the validated value from mTxtNum, not from this box.
	''' </summary>
	Public WithEvents txtNum As System.Windows.Forms.TextBox
	Public WithEvents lblWarning As System.Windows.Forms.Label
	Public WithEvents lblPreviewChar As System.Windows.Forms.Label
	Public WithEvents lblPreview As System.Windows.Forms.Label
	Public WithEvents lblGapStyle As System.Windows.Forms.Label
	Public WithEvents lblNumCapt As System.Windows.Forms.Label
	Public WithEvents tabText As System.Windows.Forms.TabControl
	Public WithEvents lblStatusCapt As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents lblLoadHead As System.Windows.Forms.Label
	Public WithEvents lblSaveHead As System.Windows.Forms.Label
	''' <summary>
	''' VB6 compatibility control array; shared handlers tell the boxes apart by index rather than
	''' by separate fields.
	''' </summary>
	Public WithEvents chkShowAdd As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents tpgCont As System.Windows.Forms.TabPage
	Public WithEvents tpgSettings As System.Windows.Forms.TabPage
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' Text encoding used when writing the export file and reading the import file.
    ''' </summary>
    Public WithEvents cboEncoding As System.Windows.Forms.ComboBox
    Public WithEvents lblEncoding As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Identifies this form to modForms; must stay TextFile for this class.
    ''' </summary>
    Private Const meintForm As modForms.genuForm = modForms.genuForm.TextFile

    'form is initialized?
    Dim mblnInitializeDone As Boolean
    'form ever activated?
    Dim mblnActivated As Boolean

    'preferred character count for PreviewChar textbox
    Friend Const mintPREF_PREVIEW_CHAR As Integer = 10000

    'max. preview character count
    Private Const mintMAX_PREVIEW_LEN As Integer = 1000000

    'separator between layers in export and preview
    Private Const mstrSEP As String = "------------------------------"

    'characters used as temporary markers:
    'Char for temporary marking of insertion points of medium
    Private Const mchrMED_TEMP As Char = vbNullChar
    'char for temporary marking of insertion points of additions
    Private Const mchrADD_TEMP As Char = Chr(1)
    'char to replace vbcrlf
    Private Const mchrENTER_TEMP As Char = Chr(2)

    'Contains validated content of txtNuM
    Friend mTxtNum As clsTxtNum

    'Contains validated content of txtPreviewChar
    Friend mTxtPreviewChar As clsTxtNum

    'Text export options

    'Text import options

    'field definition

    'field definition in txt file for export

    'data array for import
    Private mElem() As clsTextImportElem
    'No. of elements in mElem():
    Private mintNElem As Integer
    'Max index of mElem()
    Private mintMElem As Integer

    'search data array for import
    Private mSearch() As clsTextImportSearch
    'No. of elements in mSearch():
    Private mintNSearch As Integer
    'max. index of mSearch()
    Private mintMSearch As Integer

    'text files mark to be inserted before or after gap
    'These are calculated according to user settings by Form update
    'left of gap
    Private mstrGapMark1 As String
    'right of gap
    Private mstrGapMark2 As String
    'left of medium
    Private mstrMedMark1 As String
    'right of medium
    Private mstrMedMark2 As String

End Class
