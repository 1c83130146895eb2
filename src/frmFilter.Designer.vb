Partial Class frmFilter
    Inherits System.Windows.Forms.Form

    Public WithEvents cboVal As System.Windows.Forms.ComboBox
    Public WithEvents cboAge As System.Windows.Forms.ComboBox
    Public WithEvents f3dFurtherFilter2 As System.Windows.Forms.Panel
    Public WithEvents f3dChapDir As System.Windows.Forms.Panel
    Public WithEvents cboBoole As System.Windows.Forms.ComboBox
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Public WithEvents cmdChangeReset As System.Windows.Forms.Button
    Public WithEvents cmdRangeRefresh As System.Windows.Forms.Button
    Public WithEvents cmdResetFilter As System.Windows.Forms.Button
    Public WithEvents cmdChangeApply As System.Windows.Forms.Button
    Public WithEvents cmdChangeDelete As System.Windows.Forms.Button
    Public WithEvents cmdChangeDouble As System.Windows.Forms.Button
    Public WithEvents lblAction As System.Windows.Forms.Label
    Public WithEvents f3dChange As System.Windows.Forms.Panel
    Public WithEvents lblBoole As System.Windows.Forms.Label
    Public WithEvents lblFilterHelp As System.Windows.Forms.Label
    Public WithEvents f3dCrit As System.Windows.Forms.Panel
End Class
