''' <summary>
''' Settings of the export to vocabulary files (frmExportDB): destination and how styles,
''' categories, doubles and learning results are carried over. Remembered per vocabulary file
''' (ToStringVT3) and stored in .vt3 settings files.
''' </summary>
Friend Class clsExportDBOpt

    Friend mstrFileDescription As String = ""
    'destination: a new file (public or personal) and/or existing files
    Friend mblnNewFile As Boolean
    Friend mstrNewFile As String = ""
    Friend mblnPublic As Boolean
    Friend mblnVFile As Boolean
    'checked entries of the list of existing files (not stored)
    Friend mlstVFile As New List(Of String)
    'styles: 0 from the source, 1 from the target, 2 merge
    Friend mintStyle As Integer
    'categories: 0 all, 1 only used ones, 2 none
    Friend mintCat As Integer
    Friend mblnNoDoubleVoc As Boolean
    Friend mblnNoDoubleCat As Boolean
    Friend mblnExportResults As Boolean

    Friend Sub New()
        SetPrefs()
    End Sub

    ''' <summary>
    ''' Resets every stored option to its default, but leaves mstrFileDescription and mlstVFile
    ''' unchanged.
    ''' </summary>
    Friend Sub SetPrefs()
        mblnNewFile = False
        mstrNewFile = ""
        mblnPublic = False
        mblnVFile = False
        mintStyle = 2
        mintCat = 0
        mblnNoDoubleVoc = True
        mblnNoDoubleCat = True
        mblnExportResults = True
    End Sub

    Friend Sub GetFromFrm(ByVal frm As frmExportDB)
        With frm
            mblnNewFile = BlnOfChk(.chkNewFile)
            mstrNewFile = .txtNewFile.Text
            mblnPublic = BlnOfOpt(.optPublic)
            mblnVFile = BlnOfChk(.chkVFile)
            ' The list is cleared first so repeated calls do not pile up entries. Each checked
            ' item is kept as its CStr text.
            mlstVFile.Clear()
            For Each obj As Object In .lstVFile.CheckedItems
                mlstVFile.Add(CStr(obj))
            Next
            ' The combo box index is stored as is; for example, 2 in cboStyle means merge the
            ' styles.
            mintStyle = .cboStyle.SelectedIndex
            mintCat = .cboCat.SelectedIndex
            mblnNoDoubleVoc = BlnOfChk(.chkNoDoubleVoc)
            mblnNoDoubleCat = BlnOfChk(.chkNoDoubleCat)
            mblnExportResults = BlnOfChk(.chkExportResults)
        End With
        ' The description is taken only while the output frame exists; otherwise the previous
        ' description is kept.
        If gfrmOutputFrame IsNot Nothing Then mstrFileDescription = gfrmOutputFrame.txtSettingsDescription.Text
    End Sub

    Friend Sub SetToFrm(ByVal frm As frmExportDB)
        With frm
            SetChk(.chkNewFile, mblnNewFile)
            SetOpt(.optPublic, mblnPublic)
            SetOpt(.optPrivate, Not mblnPublic)
            ' A disabled chkVFile keeps its current state rather than taking mblnVFile.
            If .chkVFile.Enabled Then SetChk(.chkVFile, mblnVFile)
            SetCbo(.cboStyle, mintStyle)
            SetCbo(.cboCat, mintCat)
            SetChk(.chkNoDoubleVoc, mblnNoDoubleVoc)
            SetChk(.chkNoDoubleCat, mblnNoDoubleCat)
            SetChk(.chkExportResults, mblnExportResults)
        End With
    End Sub

    ''' <summary>
    ''' Calls SetPrefs first, so any key missing from the file keeps its default, because each read
    ''' passes the current default as its fallback. mstrNewFile ends up empty, since it has no key.
    ''' </summary>
    Private Sub GetFromFile(ByVal vFile As clsOptFile)
        SetPrefs()
        With vFile
            mstrFileDescription = .Str("Description", "")
            mblnNewFile = .Bln("NewFile", mblnNewFile)
            mblnPublic = .Bln("Public", mblnPublic)
            mblnVFile = .Bln("VFile", mblnVFile)
            mintStyle = .Int("Style", mintStyle)
            mintCat = .Int("Cat", mintCat)
            mblnNoDoubleVoc = .Bln("NoDoubleVoc", mblnNoDoubleVoc)
            mblnNoDoubleCat = .Bln("NoDoubleCat", mblnNoDoubleCat)
            mblnExportResults = .Bln("ExportResults", mblnExportResults)
        End With
    End Sub

    ''' <summary>
    ''' Writes the same keys that GetFromFile reads. mstrNewFile and mlstVFile are not written, so
    ''' they do not survive a round trip through ToStringVT3 and FromStringVT3 or through SaveVT3
    ''' and LoadVT3.
    ''' </summary>
    Private Function ToFile() As clsOptFile
        Dim objFile As New clsOptFile
        With objFile
            .SetStr("Description", mstrFileDescription)
            .SetBln("NewFile", mblnNewFile)
            .SetBln("Public", mblnPublic)
            .SetBln("VFile", mblnVFile)
            .SetInt("Style", mintStyle)
            .SetInt("Cat", mintCat)
            .SetBln("NoDoubleVoc", mblnNoDoubleVoc)
            .SetBln("NoDoubleCat", mblnNoDoubleCat)
            .SetBln("ExportResults", mblnExportResults)
        End With
        Return objFile
    End Function

    Friend Function ToStringVT3() As String
        Return ToFile().ToText()
    End Function

    Friend Sub FromStringVT3(ByVal vstrText As String)
        GetFromFile(clsOptFile.FromText(vstrText))
    End Sub

    ''' <summary>
    ''' Returns 0 on success. If loading or reading the file throws, the error is reported at high
    ''' level with the path, and the function returns -1.
    ''' </summary>
    Friend Function LoadVT3(ByVal vstrPathFile As String) As Integer
        Try
            GetFromFile(clsOptFile.Load(vstrPathFile))
            Return 0
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, "")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Passes on the result of clsOptFile.Save unchanged; this method catches no exception itself.
    ''' </summary>
    Friend Function SaveVT3(ByVal vstrPathFile As String) As Integer
        Return ToFile().Save(vstrPathFile)
    End Function

End Class
