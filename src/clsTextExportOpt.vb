''' <summary>
''' Settings of the text export in frmTextFile: the template (title, main part, footer) and the
''' output options. Stored in .vt3 settings files.
''' </summary>
Friend Class clsTextExportOpt

    ''' <summary>
    ''' SetPrefs never resets the description. GetFromFrm fills it from the output frame, LoadVT3
    ''' reads it from "Description" (default ""), and SaveVT3 writes it, but SetToFrm does not put
    ''' it back on the form.
    ''' </summary>
    Friend mstrFileDescription As String = ""
    Friend mstrFirst As String = ""
    Friend mstrCont As String = ""
    Friend mstrLast As String = ""
    'index in cboEncoding: 0 ANSI, 1 UTF-16, 2 UTF-16 BE, 3 UTF-8
    Friend mintEncoding As Integer
    'start number of {NUM} and [Fortlaufende Nummer]
    Friend mintNum As Integer
    Friend mintPreviewChar As Integer
    ''' <summary>
    ''' The integer style fields hold combo-box SelectedIndex values. The two mark styles also keep
    ''' the combo text beside the index, and SetToFrm hands both to clsTextImportOpt.SetCboStyle.
    ''' </summary>
    Friend mintGapStyle As Integer
    Friend mblnGapLen As Boolean
    Friend mblnGapMark As Boolean
    Friend mintGapMarkStyle As Integer
    Friend mstrGapMarkStyle As String = ""
    Friend mblnShowMed As Boolean
    Friend mintMedStyle As Integer
    Friend mblnMedMark As Boolean
    Friend mintMedMarkStyle As Integer
    Friend mstrMedMarkStyle As String = ""
    ''' <summary>
    ''' Flags 0 to 3 pair one-to-one with chkShowAdd(0) to chkShowAdd(3) and with the keys
    ''' "ShowAdd0" to "ShowAdd3".
    ''' </summary>
    Friend mblnShowAdd(3) As Boolean

    Friend Sub New()
        SetPrefs()
    End Sub

    Friend Sub SetPrefs()
        mstrFirst = ""
        mstrCont = ""
        mstrLast = ""
        ' Index 1 of cboEncoding is UTF-16, following the field comment above.
        mintEncoding = 1
        mintNum = 1
        mintPreviewChar = frmTextFile.mintPREF_PREVIEW_CHAR
        mintGapStyle = 0
        mblnGapLen = False
        mblnGapMark = False
        mintGapMarkStyle = 2
        mstrGapMarkStyle = ""
        mblnShowMed = False
        mintMedStyle = 1
        mblnMedMark = False
        mintMedMarkStyle = 1
        mstrMedMarkStyle = ""
        For i As Integer = 0 To 3
            ' (i = 3) is True only for the last index, so by default only the fourth addition is
            ' shown.
            mblnShowAdd(i) = (i = 3)
        Next
    End Sub

    ''' <summary>
    ''' Copies the form's controls into the fields. A combo with nothing selected gives
    ''' SelectedIndex -1, which is stored as it is.
    ''' </summary>
    Friend Sub GetFromFrm(ByVal frm As frmTextFile)
        With frm
            mstrFirst = .txtFirst.Text
            mstrCont = .txtCont.Text
            mstrLast = .txtLast.Text
            mintEncoding = .cboEncoding.SelectedIndex
            mintNum = .mTxtNum.ToInt
            mintPreviewChar = .mTxtPreviewChar.ToInt
            mintGapStyle = .cboGapStyle.SelectedIndex
            mblnGapLen = BlnOfChk(.chkGapLen)
            mblnGapMark = BlnOfChk(.chkGapMark)
            mintGapMarkStyle = .cboGapMarkStyle.SelectedIndex
            mstrGapMarkStyle = .cboGapMarkStyle.Text
            mblnShowMed = BlnOfChk(.chkShowMed)
            mintMedStyle = .cboMedStyle.SelectedIndex
            mblnMedMark = BlnOfChk(.chkMedMark)
            mintMedMarkStyle = .cboMedMarkStyle.SelectedIndex
            mstrMedMarkStyle = .cboMedMarkStyle.Text
            For i As Integer = 0 To 3
                mblnShowAdd(i) = BlnOfChk(.chkShowAdd(i))
            Next
        End With
        ' Without an output frame the description keeps its previous value rather than being
        ' cleared.
        If gfrmOutputFrame IsNot Nothing Then mstrFileDescription = gfrmOutputFrame.txtSettingsDescription.Text
    End Sub

    ''' <summary>
    ''' Does the reverse of GetFromFrm, control by control, through the SetCbo and SetChk helpers,
    ''' but leaves the description untouched.
    ''' </summary>
    Friend Sub SetToFrm(ByVal frm As frmTextFile)
        With frm
            .txtFirst.Text = mstrFirst
            .txtCont.Text = mstrCont
            .txtLast.Text = mstrLast
            SetCbo(.cboEncoding, mintEncoding)
            .mTxtNum.FromInt(mintNum, True)
            .mTxtPreviewChar.FromInt(mintPreviewChar, True)
            SetCbo(.cboGapStyle, mintGapStyle)
            SetChk(.chkGapLen, mblnGapLen)
            SetChk(.chkGapMark, mblnGapMark)
            clsTextImportOpt.SetCboStyle(.cboGapMarkStyle, mintGapMarkStyle, mstrGapMarkStyle)
            SetChk(.chkShowMed, mblnShowMed)
            SetCbo(.cboMedStyle, mintMedStyle)
            SetChk(.chkMedMark, mblnMedMark)
            clsTextImportOpt.SetCboStyle(.cboMedMarkStyle, mintMedMarkStyle, mstrMedMarkStyle)
            For i As Integer = 0 To 3
                SetChk(.chkShowAdd(i), mblnShowAdd(i))
            Next
        End With
    End Sub

    Friend Sub LoadVT3(ByVal vstrPathFile As String)
        Dim objFile As clsOptFile = clsOptFile.Load(vstrPathFile)
        ' Resetting to the defaults first means each getter below falls back to the default value,
        ' so a key missing from the file leaves that default in place. The exception is the
        ' description, which falls back to "".
        SetPrefs()
        With objFile
            mstrFileDescription = .Str("Description", "")
            mstrFirst = .Str("First", mstrFirst)
            mstrCont = .Str("Cont", mstrCont)
            mstrLast = .Str("Last", mstrLast)
            mintEncoding = .Int("Encoding", mintEncoding)
            mintNum = .Int("Num", mintNum)
            mintPreviewChar = .Int("PreviewChar", mintPreviewChar)
            mintGapStyle = .Int("GapStyle", mintGapStyle)
            mblnGapLen = .Bln("GapLen", mblnGapLen)
            mblnGapMark = .Bln("GapMark", mblnGapMark)
            mintGapMarkStyle = .Int("GapMarkStyle", mintGapMarkStyle)
            ' The keys "GapMarkText" and "MedMarkText" differ from the field names; LoadVT3 and
            ' SaveVT3 must use the same spelling for the values to round-trip.
            mstrGapMarkStyle = .Str("GapMarkText", mstrGapMarkStyle)
            mblnShowMed = .Bln("ShowMed", mblnShowMed)
            mintMedStyle = .Int("MedStyle", mintMedStyle)
            mblnMedMark = .Bln("MedMark", mblnMedMark)
            mintMedMarkStyle = .Int("MedMarkStyle", mintMedMarkStyle)
            mstrMedMarkStyle = .Str("MedMarkText", mstrMedMarkStyle)
            For i As Integer = 0 To 3
                mblnShowAdd(i) = .Bln("ShowAdd" & i, mblnShowAdd(i))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Writes every field under the same keys LoadVT3 reads. The Integer result of clsOptFile.Save
    ''' is passed back unchanged.
    ''' </summary>
    Friend Function SaveVT3(ByVal vstrPathFile As String) As Integer
        Dim objFile As New clsOptFile
        With objFile
            .SetStr("Description", mstrFileDescription)
            .SetStr("First", mstrFirst)
            .SetStr("Cont", mstrCont)
            .SetStr("Last", mstrLast)
            .SetInt("Encoding", mintEncoding)
            .SetInt("Num", mintNum)
            .SetInt("PreviewChar", mintPreviewChar)
            .SetInt("GapStyle", mintGapStyle)
            .SetBln("GapLen", mblnGapLen)
            .SetBln("GapMark", mblnGapMark)
            .SetInt("GapMarkStyle", mintGapMarkStyle)
            .SetStr("GapMarkText", mstrGapMarkStyle)
            .SetBln("ShowMed", mblnShowMed)
            .SetInt("MedStyle", mintMedStyle)
            .SetBln("MedMark", mblnMedMark)
            .SetInt("MedMarkStyle", mintMedMarkStyle)
            .SetStr("MedMarkText", mstrMedMarkStyle)
            For i As Integer = 0 To 3
                .SetBln("ShowAdd" & i, mblnShowAdd(i))
            Next
        End With
        Return objFile.Save(vstrPathFile)
    End Function

End Class
