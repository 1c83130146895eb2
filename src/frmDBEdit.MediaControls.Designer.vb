Option Strict Off
Option Explicit On
Partial Class frmDBEdit
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtMed_2_0 As System.Windows.Forms.TextBox
	Public WithEvents txtMed_2_1 As System.Windows.Forms.TextBox
	Public WithEvents txtMed_2_2 As System.Windows.Forms.TextBox
	Public WithEvents txtMed_2_3 As System.Windows.Forms.TextBox
	Public WithEvents hsbMed2 As System.Windows.Forms.HScrollBar
	Public WithEvents vsbMed2 As System.Windows.Forms.VScrollBar
	Public WithEvents lblMed2Num As System.Windows.Forms.Label
	Public WithEvents lblMed2Capt As System.Windows.Forms.Label
    Public WithEvents f3dMed2 As Panel
	Public WithEvents vsbView_1 As System.Windows.Forms.VScrollBar
	Public WithEvents picView_1 As System.Windows.Forms.PictureBox
	Public WithEvents lblView1Capt As System.Windows.Forms.Label
    Public WithEvents f3dView1 As Panel
	Public WithEvents vsbView_2 As System.Windows.Forms.VScrollBar
	Public WithEvents picView_2 As System.Windows.Forms.PictureBox
	Public WithEvents lblView2Capt As System.Windows.Forms.Label
    Public WithEvents f3dView2 As Panel
	Public WithEvents cboCatEntry_1 As System.Windows.Forms.ComboBox
	Public WithEvents cboCatField_1 As System.Windows.Forms.ComboBox
	Public WithEvents lblTabCapt As System.Windows.Forms.Label
    Public WithEvents f3dTab As Panel
	Public WithEvents chkSearchFullWord As System.Windows.Forms.CheckBox
	Public WithEvents txtSearch As System.Windows.Forms.TextBox
	Public WithEvents chkSearchLang_1 As System.Windows.Forms.CheckBox
	Public WithEvents chkSearchLang_2 As System.Windows.Forms.CheckBox
	Public WithEvents chkSearchTab As System.Windows.Forms.CheckBox
	Public WithEvents chkSearchMed As System.Windows.Forms.CheckBox
	Public WithEvents chkSearchAdd As System.Windows.Forms.CheckBox
	Public WithEvents chkSearchPhr As System.Windows.Forms.CheckBox
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents cmdReplace As System.Windows.Forms.Button
	Public WithEvents cmdReplaceAll As System.Windows.Forms.Button
	Public WithEvents lblSearchPos As System.Windows.Forms.Label
    Public WithEvents f3dSearchOpt As Panel
	Public WithEvents cboSearchDirec As System.Windows.Forms.ComboBox
	Public WithEvents cboSpecialChar As System.Windows.Forms.ComboBox
	Public WithEvents cboSearchFont As System.Windows.Forms.ComboBox
	Public WithEvents chkSearchCase As System.Windows.Forms.CheckBox
	Public WithEvents cboReplaceFont As System.Windows.Forms.ComboBox
	Public WithEvents txtReplace As System.Windows.Forms.TextBox
	Public WithEvents lblReplace As System.Windows.Forms.Label
	Public WithEvents lblSearchFor As System.Windows.Forms.Label
    Public WithEvents f3dSearch As Panel
	Public WithEvents tabEdit As System.Windows.Forms.TabControl
	Public WithEvents tpgTable As System.Windows.Forms.TabPage
	Public WithEvents tpgEntry As System.Windows.Forms.TabPage
	Friend WithEvents rtfVok_1_1 As System.Windows.Forms.RichTextBox
#End Region 
End Class
