Partial Class frmDBEdit
    Inherits System.Windows.Forms.Form
#Region "Windows-Form-Designer"
    Public WithEvents vsbVok1 As System.Windows.Forms.VScrollBar
    Public WithEvents txtVokSep_1_1 As System.Windows.Forms.TextBox
    Public WithEvents lblVok_1_1 As System.Windows.Forms.Label
    Public WithEvents lblVok1Capt As System.Windows.Forms.Label
    Public WithEvents f3dVok1 As System.Windows.Forms.Panel
    Public WithEvents cmdDeleteEntry As System.Windows.Forms.Button
    Public WithEvents cmdAddLine As System.Windows.Forms.Button
    Public WithEvents cmdAddGap As System.Windows.Forms.Button
    Public WithEvents cmdAddEntry As System.Windows.Forms.Button
    Public WithEvents cmdDict As System.Windows.Forms.Button
    Public WithEvents chkEmpty As System.Windows.Forms.CheckBox
    Public WithEvents txtAddSep_1_1 As System.Windows.Forms.TextBox
    Public WithEvents vsbAdd1 As System.Windows.Forms.VScrollBar
    Public WithEvents hsbAdd1 As System.Windows.Forms.HScrollBar
    Public WithEvents lblAdd_1_1 As System.Windows.Forms.Label
    Public WithEvents lblAdd1Num As System.Windows.Forms.Label
    Public WithEvents lblAdd1Capt As System.Windows.Forms.Label
    Public WithEvents f3dAdd1 As System.Windows.Forms.Panel
    Public WithEvents vsbAdd2 As System.Windows.Forms.VScrollBar
    Public WithEvents txtAddSep_2_1 As System.Windows.Forms.TextBox
    Public WithEvents hsbAdd2 As System.Windows.Forms.HScrollBar
    Public WithEvents lblAdd_2_1 As System.Windows.Forms.Label
    Public WithEvents lblAdd2Num As System.Windows.Forms.Label
    Public WithEvents lblAdd2Capt As System.Windows.Forms.Label
    Public WithEvents f3dAdd2 As System.Windows.Forms.Panel
    Public WithEvents cmdMed1 As System.Windows.Forms.Button
    Public WithEvents txtMed_1_4 As System.Windows.Forms.TextBox
    Public WithEvents txtMed_1_0 As System.Windows.Forms.TextBox
    Public WithEvents hsbMed1 As System.Windows.Forms.HScrollBar
    Public WithEvents vsbMed1 As System.Windows.Forms.VScrollBar
    Public WithEvents txtMed_1_1 As System.Windows.Forms.TextBox
    Public WithEvents txtMed_1_2 As System.Windows.Forms.TextBox
    Public WithEvents txtMed_1_3 As System.Windows.Forms.TextBox
    Public WithEvents lblMed1Num As System.Windows.Forms.Label
    Public WithEvents lblMed1Capt As System.Windows.Forms.Label
    Public WithEvents f3dMed1 As System.Windows.Forms.Panel
    Public WithEvents cmdMed2 As System.Windows.Forms.Button
    Public WithEvents txtMed_2_4 As System.Windows.Forms.TextBox
#End Region
End Class
