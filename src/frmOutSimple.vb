''' <summary>
''' Dialog that edits a simple output format (clsOutSimpleOpt): which parts of an entry a card
''' shows.
''' </summary>
Partial Friend Class frmOutSimple
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the dialog for a copy of vOpt and returns the edited copy, or the unchanged copy
    ''' if the user cancels.
    ''' </summary>
    Friend Shared Function CallShow(ByVal vOpt As clsOutSimpleOpt) As clsOutSimpleOpt
        Dim objOpt As New clsOutSimpleOpt
        objOpt.CopyFrom(vOpt)
        Using frm As New frmOutSimple
            SetChk(frm.chkWrd, objOpt.mblnWrd)
            SetChk(frm.chkPhr, objOpt.mblnPhr)
            SetChk(frm.chkAdd, objOpt.mblnAdd)
            SetChk(frm.chkPho, objOpt.mblnPho)
            If frm.ShowDialog() = DialogResult.OK Then
                objOpt.mblnWrd = BlnOfChk(frm.chkWrd)
                objOpt.mblnPhr = BlnOfChk(frm.chkPhr)
                objOpt.mblnAdd = BlnOfChk(frm.chkAdd)
                objOpt.mblnPho = BlnOfChk(frm.chkPho)
            End If
        End Using
        Return objOpt
    End Function

End Class
