''' <summary>
''' Settings of the text import in frmTextFile: the template (lead-in text, main part, end text)
''' and the reading options. Stored in .vt3 settings files.
''' </summary>
Friend Class clsTextImportOpt

    ''' <summary>
    ''' Not touched by SetPrefs or SetToFrm; GetFromFrm takes it from the output frame's settings
    ''' description, and LoadVT3 reads it with "" as the value passed.
    ''' </summary>
    Friend mstrFileDescription As String = ""
    Friend mstrFirst As String = ""
    Friend mstrCont As String = ""
    Friend mstrLast As String = ""
    'index in cboEncoding: 0 auto, 1 ANSI, 2 UTF-16, 3 UTF-16 BE, 4 UTF-8
    Friend mintEncoding As Integer
    Friend mblnAppend As Boolean
    Friend mblnUseSep As Boolean
    Friend mblnGapMark As Boolean
    Friend mintGapMarkStyle As Integer
    Friend mstrGapMarkStyle As String = ""
    Friend mblnMedMark As Boolean
    Friend mintMedMarkStyle As Integer
    Friend mstrMedMarkStyle As String = ""
    ''' <summary>
    ''' Four flags, indices 0 to 3, one for each chkShowAdd box.
    ''' </summary>
    Friend mblnShowAdd(3) As Boolean

    Friend Sub New()
        SetPrefs()
    End Sub

    ''' <summary>
    ''' Resets every setting except mstrFileDescription to its preference, so a fresh object and
    ''' LoadVT3 start from the same values.
    ''' </summary>
    Friend Sub SetPrefs()
        mstrFirst = ""
        mstrCont = ""
        mstrLast = ""
        mintEncoding = 0
        mblnAppend = True
        mblnUseSep = True
        mblnGapMark = False
        mintGapMarkStyle = 2
        mstrGapMarkStyle = ""
        mblnMedMark = False
        mintMedMarkStyle = 1
        mstrMedMarkStyle = ""
        For i As Integer = 0 To 3
            ' Only the last flag, index 3, starts checked.
            mblnShowAdd(i) = (i = 3)
        Next
    End Sub

    Friend Sub GetFromFrm(ByVal frm As frmTextFile)
        With frm
            mstrFirst = .txtFirst.Text
            mstrCont = .txtCont.Text
            mstrLast = .txtLast.Text
            mintEncoding = .cboEncoding.SelectedIndex
            mblnAppend = BlnOfOpt(.optAppend)
            mblnUseSep = BlnOfChk(.chkUseSep)
            mblnGapMark = BlnOfChk(.chkGapMark)
            ' Both the index and the text are kept because the mark combos are editable; typed
            ' text gives index -1 and lives only in the Text field.
            mintGapMarkStyle = .cboGapMarkStyle.SelectedIndex
            mstrGapMarkStyle = .cboGapMarkStyle.Text
            mblnMedMark = BlnOfChk(.chkMedMark)
            mintMedMarkStyle = .cboMedMarkStyle.SelectedIndex
            mstrMedMarkStyle = .cboMedMarkStyle.Text
            For i As Integer = 0 To 3
                mblnShowAdd(i) = BlnOfChk(.chkShowAdd(i))
            Next
        End With
        ' Without an output frame the previous description stays as it was.
        If gfrmOutputFrame IsNot Nothing Then mstrFileDescription = gfrmOutputFrame.txtSettingsDescription.Text
    End Sub

    Friend Sub SetToFrm(ByVal frm As frmTextFile)
        With frm
            .txtFirst.Text = mstrFirst
            .txtCont.Text = mstrCont
            .txtLast.Text = mstrLast
            SetCbo(.cboEncoding, mintEncoding)
            ' Both option buttons are set, so the one not chosen is cleared too.
            SetOpt(.optAppend, mblnAppend)
            SetOpt(.optOverwrite, Not mblnAppend)
            SetChk(.chkUseSep, mblnUseSep)
            SetChk(.chkGapMark, mblnGapMark)
            SetCboStyle(.cboGapMarkStyle, mintGapMarkStyle, mstrGapMarkStyle)
            SetChk(.chkMedMark, mblnMedMark)
            SetCboStyle(.cboMedMarkStyle, mintMedMarkStyle, mstrMedMarkStyle)
            For i As Integer = 0 To 3
                SetChk(.chkShowAdd(i), mblnShowAdd(i))
            Next
        End With
    End Sub

    ''' <summary>
    ''' The mark combos are editable: an index below 0 keeps the text the user typed (X...Y).
    ''' </summary>
    Friend Shared Sub SetCboStyle(ByVal cbo As ComboBox, ByVal vintIndex As Integer, ByVal vstrText As String)
        ' An index inside the list selects that item. Any other index, such as -1 for typed text
        ' or 5 for a combo of 3 items, clears the selection and restores the stored text.
        If vintIndex >= 0 AndAlso vintIndex < cbo.Items.Count Then
            SetCbo(cbo, vintIndex)
        Else
            SetCbo(cbo, -1)
            cbo.Text = vstrText
        End If
    End Sub

    Friend Sub LoadVT3(ByVal vstrPathFile As String)
        Dim objFile As clsOptFile = clsOptFile.Load(vstrPathFile)
        ' Resets before reading, so a key the file lacks gets the preference value and not a value
        ' left from an earlier load.
        SetPrefs()
        With objFile
            mstrFileDescription = .Str("Description", "")
            mstrFirst = .Str("First", mstrFirst)
            mstrCont = .Str("Cont", mstrCont)
            mstrLast = .Str("Last", mstrLast)
            mintEncoding = .Int("Encoding", mintEncoding)
            mblnAppend = .Bln("Append", mblnAppend)
            mblnUseSep = .Bln("UseSep", mblnUseSep)
            mblnGapMark = .Bln("GapMark", mblnGapMark)
            mintGapMarkStyle = .Int("GapMarkStyle", mintGapMarkStyle)
            ' The key names GapMarkText and MedMarkText differ from the field names and must match
            ' those written in SaveVT3.
            mstrGapMarkStyle = .Str("GapMarkText", mstrGapMarkStyle)
            mblnMedMark = .Bln("MedMark", mblnMedMark)
            mintMedMarkStyle = .Int("MedMarkStyle", mintMedMarkStyle)
            mstrMedMarkStyle = .Str("MedMarkText", mstrMedMarkStyle)
            For i As Integer = 0 To 3
                ' The keys ShowAdd0 to ShowAdd3 are built from the loop index.
                mblnShowAdd(i) = .Bln("ShowAdd" & i, mblnShowAdd(i))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Writes the same keys that LoadVT3 reads. Keep both lists in step when a setting is added.
    ''' </summary>
    Friend Function SaveVT3(ByVal vstrPathFile As String) As Integer
        Dim objFile As New clsOptFile
        With objFile
            .SetStr("Description", mstrFileDescription)
            .SetStr("First", mstrFirst)
            .SetStr("Cont", mstrCont)
            .SetStr("Last", mstrLast)
            .SetInt("Encoding", mintEncoding)
            .SetBln("Append", mblnAppend)
            .SetBln("UseSep", mblnUseSep)
            .SetBln("GapMark", mblnGapMark)
            .SetInt("GapMarkStyle", mintGapMarkStyle)
            .SetStr("GapMarkText", mstrGapMarkStyle)
            .SetBln("MedMark", mblnMedMark)
            .SetInt("MedMarkStyle", mintMedMarkStyle)
            .SetStr("MedMarkText", mstrMedMarkStyle)
            For i As Integer = 0 To 3
                .SetBln("ShowAdd" & i, mblnShowAdd(i))
            Next
        End With
        ' Returns whatever clsOptFile.Save reports for the path.
        Return objFile.Save(vstrPathFile)
    End Function

End Class
