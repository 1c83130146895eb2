''' <summary>
''' The options of one user for one vocabulary file: selection, sort, edit view, export and
''' tutorial state. gAct saves them beside the user's results of the file.
''' </summary>
Friend Class clsVFUserOpt

    ' Selection (frmFilter): bit 0 criteria view, bit 1 tutorial selection.
    Friend mshoFilterMode As Short = 0
    Friend mintFiltered As Integer = 0
    Friend mintFiltLimit As Integer = 0
    ' The limit's rule ("Davon verwenden": 0 all, 2 the first ...).
    Friend mintFiltLimitCrit As Integer = 0
    Friend mstrSetChapDir As String = ""
    Friend mstrChapOpen As String = ""
    Friend mstrChapSelect As String = ""
    Friend mstrChapVisib As String = ""

    ' Sorting and the edit view (frmDBEdit).
    Friend mstrSetSort As String = ""
    Friend mstrSetEditVoc As String = ""
    Friend mstrSetEditCat As String = ""
    Friend mstrSetEditAdd As String = ""
    Friend mstrEditColWidth As String = ""
    Friend mblnApplyFilter As Boolean = False
    Friend mblnEditSortByUserOrder As Boolean = False
    Friend mintEditLastVocId As Integer = 1
    ' What the edit view shows: entries, additions, media, view, table; empty parts, commas.
    Friend mblnEditVok As Boolean = True
    Friend mblnEditAdd As Boolean = False
    Friend mblnEditMed As Boolean = False
    Friend mblnEditView As Boolean = False
    Friend mblnEditTab As Boolean = False
    Friend mblnEditEmpty As Boolean = True
    Friend mblnEditAutoComma As Boolean = True

    ' Export to a vocabulary file (frmExportDB).
    Friend mstrExportDBPref As String = ""

    ' Tutorial.
    Friend mblnTutActive As Boolean = False
    Friend mintSessionOfLastTutRemark As Integer = 0

    ''' <summary>
    ''' Sets the edit window's controls from the options. With vblnOnlyChkForLoad only the check
    ''' boxes are set.
    ''' </summary>
    Friend Sub SetToFrm(ByVal frm As frmDBEdit, ByVal vblnOnlyChkForLoad As Boolean)
        SetChk(frm.chkVok1, mblnEditVok)
        SetChk(frm.chkAdd1, mblnEditAdd)
        SetChk(frm.chkMed1, mblnEditMed)
        SetChk(frm.chkView1, mblnEditView)
        SetChk(frm.chkTab, mblnEditTab)
        If vblnOnlyChkForLoad Then Exit Sub
        SetChk(frm.chkEmpty, mblnEditEmpty)
        SetChk(frm.chkAutoComma, mblnEditAutoComma)
        SetChk(frm.chkApplyFilter, mblnApplyFilter)
    End Sub

    ''' <summary>
    ''' Reads the edit window's options back, with the entry that is current in it.
    ''' </summary>
    Friend Sub GetFromFrm(ByVal frm As frmDBEdit, ByVal vintVocId As Integer)
        mblnEditVok = BlnOfChk(frm.chkVok1)
        mblnEditAdd = BlnOfChk(frm.chkAdd1)
        mblnEditMed = BlnOfChk(frm.chkMed1)
        mblnEditView = BlnOfChk(frm.chkView1)
        mblnEditTab = BlnOfChk(frm.chkTab)
        mblnEditEmpty = BlnOfChk(frm.chkEmpty)
        mblnEditAutoComma = BlnOfChk(frm.chkAutoComma)
        mblnApplyFilter = BlnOfChk(frm.chkApplyFilter)
        mintEditLastVocId = vintVocId
    End Sub

    Friend Sub SetToFrm(ByVal frm As frmFilter)
        SetCbo(frm.cboLimitCrit, mintFiltLimitCrit)
        frm.txtLimit.Text = CultStr(mintFiltLimit)
    End Sub

    Friend Sub GetFromFrm(ByVal frm As frmFilter)
        mintFiltLimit = CultInt(frm.txtLimit.Text, 0)
        mintFiltLimitCrit = frm.cboLimitCrit.SelectedIndex
    End Sub

    Friend Function SaveVT3(ByVal vstrPathFile As String) As Boolean
        Return clsSettingsFile.Save(Me, vstrPathFile)
    End Function

    ''' <summary>
    ''' Resets every option to its default, then reads the file if it exists.
    ''' </summary>
    Friend Function LoadVT3(ByVal vstrPathFile As String) As Boolean
        Dim optDefault As New clsVFUserOpt
        For Each fld As Reflection.FieldInfo In GetType(clsVFUserOpt).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            fld.SetValue(Me, fld.GetValue(optDefault))
        Next
        Return clsSettingsFile.Load(Me, vstrPathFile)
    End Function
End Class
