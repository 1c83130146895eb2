Option Explicit On
Option Strict On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmFilter
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Stays Nothing until assigned, which is why Dispose tests it before use.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	'UPGRADE_NOTE: ToolTip1 wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1AA28EE6-B4CF-4542-B615-3A9F2A0FCD64"'
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets Handles clauses bind to these controls. Assigning a different control to one
	''' of these fields unhooks the handlers from the old control and hooks them to the new one.
	''' </summary>
	Public WithEvents cmdCheat As System.Windows.Forms.Button
	Public WithEvents cmdFilterCount As System.Windows.Forms.Button
	Public WithEvents chkFilterCount As System.Windows.Forms.CheckBox
	Public WithEvents cmdSelNothing As System.Windows.Forms.Button
	Public WithEvents cmdSelAll As System.Windows.Forms.Button
	Public WithEvents cboLimitCrit As System.Windows.Forms.ComboBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtLimit hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtLimit As System.Windows.Forms.TextBox
	Public WithEvents lblLimitCapt2 As System.Windows.Forms.Label
	Public WithEvents lblLimitCapt As System.Windows.Forms.Label
	Public WithEvents lblSelCapt As System.Windows.Forms.Label
	Public WithEvents lblSelCapt2 As System.Windows.Forms.Label
	Public WithEvents lblSel As System.Windows.Forms.Label
	'UPGRADE_NOTE: f3dSel wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents f3dSel As System.Windows.Forms.Panel
	Public WithEvents vsbChapDir As System.Windows.Forms.VScrollBar
	Public WithEvents picChapDir As System.Windows.Forms.PictureBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von ComboBox _cboChapter_0 hat ihren Typ von System.Windows.Forms.ComboBox in System.Windows.Forms.btnComboBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents _cboChapter_0 As System.Windows.Forms.ComboBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von ComboBox _cboChapter_1 hat ihren Typ von System.Windows.Forms.ComboBox in System.Windows.Forms.btnComboBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents _cboChapter_1 As System.Windows.Forms.ComboBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von ComboBox _cboChapter_2 hat ihren Typ von System.Windows.Forms.ComboBox in System.Windows.Forms.btnComboBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents _cboChapter_2 As System.Windows.Forms.ComboBox
	'UPGRADE_NOTE: f3dChapter wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents f3dChapter As System.Windows.Forms.Panel
	Public WithEvents cmdReset As System.Windows.Forms.Button
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtValTo hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtValTo As System.Windows.Forms.TextBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtAgeTo hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtAgeTo As System.Windows.Forms.TextBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtAgeFrom hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtAgeFrom As System.Windows.Forms.TextBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtValFrom hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtValFrom As System.Windows.Forms.TextBox
	Public WithEvents lblValFrom As System.Windows.Forms.Label
	Public WithEvents lblAgeFrom As System.Windows.Forms.Label
	Public WithEvents lblValTo As System.Windows.Forms.Label
	Public WithEvents lblAgeTo As System.Windows.Forms.Label
	Public WithEvents lblVal As System.Windows.Forms.Label
	Public WithEvents lblAge As System.Windows.Forms.Label
	'UPGRADE_NOTE: f3dFurtherFilter1 wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents f3dFurtherFilter1 As System.Windows.Forms.Panel
	'UPGRADE_NOTE: f3dFurtherFilter2 wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	'UPGRADE_NOTE: f3dChapDir wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	'UPGRADE_NOTE: f3dChange wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	'UPGRADE_NOTE: f3dCrit wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents cmdTutor As System.Windows.Forms.Button
	Public WithEvents cmdChapDir As System.Windows.Forms.Button
	Public WithEvents cmdCrit As System.Windows.Forms.Button
	Public WithEvents lblShpChapDir As System.Windows.Forms.Label
	Public WithEvents cmdOptions As System.Windows.Forms.Button
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von ComboBox _cboChapter_3 hat ihren Typ von System.Windows.Forms.ComboBox in System.Windows.Forms.btnComboBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents _cboChapter_3 As System.Windows.Forms.ComboBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtUnitCountTo hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtUnitCountTo As System.Windows.Forms.TextBox
	'UPGRADE_WARNING: Die Ereignisbehandlungsroutine von TextBox txtUnitCountFrom hat ihren Typ von System.Windows.Forms.TextBox in System.Windows.Forms.btnTextBox geändert. "'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	Public WithEvents txtUnitCountFrom As System.Windows.Forms.TextBox
	Public WithEvents lblUnitCountFrom As System.Windows.Forms.Label
	Public WithEvents lblUnitCountTo As System.Windows.Forms.Label
	Public WithEvents cboUnitCount As System.Windows.Forms.ComboBox
	Public WithEvents chkShowChapter As System.Windows.Forms.CheckBox
	Public WithEvents chkShowFilter As System.Windows.Forms.CheckBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	'UPGRADE_NOTE: dgvFilter wurde aktualisiert. Klicken Sie hier, um weitere Informationen zu erhalten: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
	Public WithEvents dgvFilter As System.Windows.Forms.DataGridView
	Public WithEvents lblLimit As System.Windows.Forms.Label
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	''' <summary>
	''' An enum field starts at its zero value until assigned.
	''' </summary>
	Private meintForm As genuForm
	''' <summary>
	''' Boolean fields start False, so code that reads these before setup has run sees "not done"
	''' and "not activated".
	''' </summary>
	Private mblnInitializeDone As Boolean
	Private mblnActivated As Boolean
	''' <summary>
	''' Friend, so other code in the same assembly can set these before the dialog is shown.
	''' </summary>
	Friend mblnChanging As Boolean
	''' <summary>
	''' Starts as DialogResult.None until something assigns it.
	''' </summary>
	Private meintCall_Result As System.Windows.Forms.DialogResult

#Region "Members"
	''' <summary>
	''' A private Const, so the value is compiled into this class and can only be changed here.
	''' </summary>
	Private Const mintGRID_VSB_WIDTH_PX As Integer = 20

	''' <summary>
	''' Friend, so these are reachable from the whole assembly, not only from this form.
	''' </summary>
	Friend mTxtAgeFrom As clsTxtNum
	Friend mTxtAgeTo As clsTxtNum
	Friend mTxtUnitCountFrom As clsTxtNum
	Friend mTxtUnitCountTo As clsTxtNum
	Friend mTxtValFrom As clsTxtNum
	Friend mTxtValTo As clsTxtNum
	Friend mTxtLimit As clsTxtNum

	Private mChapDirs As clsChapDirs
	Friend mChapDirCbos As clsChapDirCbos
	Private mSelection As clsSelection

	''' <summary>
	''' Declared without bounds, so the array is Nothing until the first ReDim. UBound or For Each
	''' on it before then throws. The Integer counters next to it start at 0 and are separate from
	''' the array length.
	''' </summary>
	Private mCond() As clsFilterCond
	Private mintNCond As Integer
	Private mintMCond As Integer
	Private mintLastNCond As Integer

	''' <summary>
	''' Same as mCond: Nothing until sized, and its counters are independent Integers starting at 0.
	''' </summary>
	Private mChange() As clsFilterChange
	Private mintNChange As Integer
	Private mintMChange As Integer

	''' <summary>
	''' Same as mCond: Nothing until sized, and its counters are independent Integers starting at 0.
	''' </summary>
	Private mRange() As clsFilterRange
	Private mintNRange As Integer
	Private mintMRange As Integer

	Private mblnFilterMade As Boolean

	Private mblnCalcAnew As Boolean
	Private mblnShowingCrit As Boolean
	''' <summary>
	''' Starts at 0 until assigned; Friend, so code outside this form can read or set it.
	''' </summary>
	Friend mintLimitCopy As Integer

	''' <summary>
	''' Nothing until a DataTable is assigned; any use before that throws.
	''' </summary>
	Private mdtabFilter As DataTable

	''' <summary>
	''' Where these serve as column keys, the string value is what counts, not the constant name.
	''' VALUE maps to "OldValue" and CHANGE to "NewValue", so a rename must change the string
	''' wherever that key is used.
	''' </summary>
	Private Const mstrCOL_STR_FIELD_CAPTION As String = "FieldCaption"
	Private Const mstrCOL_STR_VALUE As String = "OldValue"
	Private Const mstrCOL_STR_RANGE As String = "Range"
	Private Const mstrCOL_STR_CHANGE As String = "NewValue"
#End Region

	''' <summary>
	''' DebuggerNonUserCode makes the debugger step over Dispose when Just My Code is on, so
	''' breakpoints set inside it may not be hit while stepping.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' disposing is False when the call comes from the finalizer, and then other managed
		' objects must not be touched; components is disposed only on an explicit Dispose. The
		' Nothing check covers a form whose container was never created.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base call runs in both cases, so the form still frees its window handle and child
		' controls when disposing is False.
		MyBase.Dispose(disposing)
	End Sub

End Class
