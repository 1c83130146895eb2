Partial Class frmDBEdit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents cmdChange As Button
    Public WithEvents cmdFilter As Button
    Public WithEvents cmdSort As Button
    Public WithEvents cmdView As Button
    Public WithEvents chkApplyFilter As CheckBox
    Public WithEvents cboCatTable_3 As ComboBox
    Public WithEvents cboCatTable_2 As ComboBox
    Public WithEvents cboCatTable_1 As ComboBox
    Public WithEvents lblShpVis As Label
    Public WithEvents lblHeight As Label
    Public WithEvents lblDisplay As Label
    Public WithEvents lblEntry As Label
    Public WithEvents lblLine As Label
    Public WithEvents lblGap As Label
    Public WithEvents lblShpBorders As Label
    Public WithEvents chkSearch As CheckBox
    Public WithEvents cmdHeightSmaller As Button
    Public WithEvents cmdShow As Button
    Public WithEvents cmdDisplaySmaller As Button
    Public WithEvents chkView1 As CheckBox
    Public WithEvents chkMed1 As CheckBox
    Public WithEvents chkAdd1 As CheckBox
    Public WithEvents chkVok1 As CheckBox
    Public WithEvents cmdNext As Button
    Public WithEvents picSpecialChar As PictureBox
    Public WithEvents cmdPrev As Button
    Public WithEvents cboStyle As ComboBox
    Public WithEvents lblNum As Label
    Public WithEvents f3dEdit As Panel
    Public WithEvents vsbNum As VScrollBar
    Public WithEvents cmdHeightNormal As Button
    Public WithEvents cmdHeightLarger As Button
    Public WithEvents cmdDisplayNormal As Button
    Public WithEvents cmdDisplayLarger As Button
    Public WithEvents vsbVok2 As VScrollBar
    Public WithEvents txtVokSep_2_1 As TextBox
    Public WithEvents lblVok_2_1 As Label
    Public WithEvents lblVok2Capt As Label
    Public WithEvents f3dVok2 As Panel
    Public WithEvents txtVokLines As TextBox
    Public WithEvents txtAddLines As TextBox
    Public WithEvents txtTabLines As TextBox
    Public WithEvents chkTab As CheckBox
    Public WithEvents cmdRemoveLine As Button
    Public WithEvents cmdRemoveGap As Button
    Public WithEvents cmdTable As Button
    Public WithEvents cmdAddSort As Button
End Class
