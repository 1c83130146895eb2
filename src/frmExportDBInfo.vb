''' <summary>
''' Export of the selected entries into other vocabulary files, with the destinations and
''' options of frmExportDB (its mOpt, just read from the form by StartExport). Each destination
''' is loaded, changed and saved through its own clsAct; the window then lists the result per file.
''' A new file starts as a copy of the open file without its entries and category rows, so it
''' keeps its languages, styles and fields.
''' </summary>
Partial Friend Class frmExportDBInfo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Exports vSelection into every destination chosen in frmExportDB and shows the result.
    ''' </summary>
    Friend Shared Sub CallShow(ByVal vSelection As clsSelection)
        Dim opt As clsExportDBOpt = frmExportDB.mOpt
        Dim frm As New frmExportDBInfo

        MousePointerHourglass()
        If opt.mblnNewFile Then
            frm.lstInfo.Items.Add(ExportToNewFile(opt, vSelection))
        End If
        If opt.mblnVFile Then
            For Each strName As String In opt.mlstVFile
                frm.lstInfo.Items.Add(ExportToFile(opt, vSelection, gfrmFrame.mFileDir.PathFileOfName(strName), False))
            Next
        End If
        MousePointerDefault()

        frm.Show(gfrmOutputFrame)
    End Sub

    ''' <summary>
    ''' A new file lies in the sample folder beside the program (public) or in the user's folder
    ''' (personal); it joins the main window's recent files, so the file lists show it.
    ''' </summary>
    Private Shared Function ExportToNewFile(ByVal vOpt As clsExportDBOpt, ByVal vSelection As clsSelection) As String
        Dim strPathFile As String = PathAndFile(If(vOpt.mblnPublic, clsFileDir.SamplePath(), gUser.PathUser), vOpt.mstrNewFile & clsAct.mstrSUFFIX_VF)
        Try
            If FileExists(strPathFile) Then
                Return Tx(Ty("~1: Die Datei besteht bereits und wurde nicht überschrieben.§§"), strPathFile)
            End If
            CreateDirTree(strPathFile, True)
            IO.File.Copy(gAct.PathFile, strPathFile)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, strPathFile, "")
            Return Tx(Ty("~1: Fehler beim Anlegen der Datei.§§"), strPathFile)
        End Try
        gfrmFrame.mFileDir.AddRecent(strPathFile)
        Return ExportToFile(vOpt, vSelection, strPathFile, True)
    End Function

    ''' <summary>
    ''' Copies the entries into one vocabulary file and saves it; returns the line for the list.
    ''' vblnEmptyFirst empties the file's entries and category rows first (a new file).
    ''' </summary>
    Private Shared Function ExportToFile(ByVal vOpt As clsExportDBOpt, ByVal vSelection As clsSelection, ByVal vstrPathFile As String, ByVal vblnEmptyFirst As Boolean) As String
        Dim act As New clsAct
        Dim vf As New clsVF
        Dim vfUserOpt As New clsVFUserOpt
        Dim res As New clsResults
        Dim intNCopied As Integer
        Dim intNDouble As Integer
        Dim blnLimit As Boolean

        If act.LoadVT3VF(vf, gUser, vfUserOpt, res, PathOf(vstrPathFile), IO.Path.GetFileName(vstrPathFile), False) <> genuVFOpenError.None Then
            Return Tx(Ty("~1: Die Datei konnte nicht geöffnet werden.§§"), vstrPathFile)
        End If
        If vf.SetWriteAccess(act.meintLocation, vstrPathFile, False) <> genuVFOpenError.None Then
            Return Tx(Ty("~1: Die Datei ist gesperrt.§§"), vstrPathFile)
        End If

        Try
            Dim cats As New clsCats
            cats.Calc(gVF)
            If vblnEmptyFirst Then
                vf.mdtabVoc.Rows.Clear()
                For i As Integer = 0 To cats.Count - 1
                    If cats.meintType(i) = genuFT.SelRef AndAlso vf.TableExists(cats.mstrTable(i)) Then vf.mdset.Tables(cats.mstrTable(i)).Rows.Clear()
                Next
            End If

            Dim dicMap As Dictionary(Of String, Dictionary(Of Integer, Integer)) = CopyCats(vOpt, vSelection, vf, cats)
            CopyEntries(vOpt, vSelection, vf, res, dicMap, intNCopied, intNDouble, blnLimit)
            Select Case vOpt.mintStyle
                Case 0
                    vf.StysCommon = gVF.StysCommon.Clone()
                Case 2
                    MergeStys(vf.StysCommon, gVF.StysCommon)
            End Select

            vf.CalcNVoc()
            act.SaveVF(vf, gUser, False)
            act.SaveVT3VFUser(vf, gUser, vfUserOpt, res, Nothing)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, "")
            Return Tx(Ty("~1: Fehler beim Export.§§"), vstrPathFile)
        Finally
            vf.SetReadAccess()
        End Try

        Dim strText As String = Tx(Ty("~1: ~2 Vokabeln exportiert§§"), vstrPathFile, CultStr(intNCopied, True))
        If intNDouble > 0 Then strText &= Tx(Ty(", ~1 schon vorhandene übersprungen§§"), CultStr(intNDouble, True))
        If blnLimit Then strText &= Ty(", Export wegen der Eintragsgrenze beendet§§")
        Return strText
    End Function

    ''' <summary>
    ''' Carries the rows of the source's reference categories over as vOpt.mintCat says (all, only
    ''' those the exported entries use, none). Returns per table the map of source ID to target ID.
    ''' </summary>
    Private Shared Function CopyCats(ByVal vOpt As clsExportDBOpt, ByVal vSelection As clsSelection, ByVal vVF As clsVF, ByVal vCats As clsCats) As Dictionary(Of String, Dictionary(Of Integer, Integer))
        Dim dicMap As New Dictionary(Of String, Dictionary(Of Integer, Integer))
        For i As Integer = 0 To vCats.Count - 1
            If vCats.meintType(i) <> genuFT.SelRef Then Continue For
            Dim strTable As String = vCats.mstrTable(i)
            Dim map As New Dictionary(Of Integer, Integer)
            dicMap(strTable) = map
            If vOpt.mintCat = 2 OrElse Not vVF.TableExists(strTable) OrElse Not gVF.TableExists(strTable) Then Continue For

            Dim strRefCol As String = clsVF.IDRefColumn(strTable)
            Dim strIDCol As String = clsVF.IDColumn(strTable)
            Dim hsUsed As New HashSet(Of Integer)
            For j As Integer = 1 To vSelection.Count
                Dim drow As DataRow = gVF.mdtabVoc.Rows.Find(vSelection.mintVocID(j))
                If drow IsNot Nothing Then hsUsed.Add(ObjInt(drow(strRefCol), 0, 0))
            Next

            Dim dtabTarget As DataTable = vVF.mdset.Tables(strTable)
            Dim intIDMax As Integer = 0
            For Each drowT As DataRow In dtabTarget.Rows
                intIDMax = MaxInt(intIDMax, ObjInt(drowT(strIDCol), 0, 0))
            Next

            For Each drowS As DataRow In gVF.mdset.Tables(strTable).Rows
                Dim intIDS As Integer = ObjInt(drowS(strIDCol), 0, 0)
                If vOpt.mintCat = 1 AndAlso Not hsUsed.Contains(intIDS) Then Continue For
                Dim intIDT As Integer = 0
                If vOpt.mblnNoDoubleCat Then
                    For Each drowT As DataRow In dtabTarget.Rows
                        If ObjStr(drowT(strTable), "", "") = ObjStr(drowS(strTable), "", "") Then
                            intIDT = ObjInt(drowT(strIDCol), 0, 0)
                            Exit For
                        End If
                    Next
                End If
                If intIDT = 0 Then
                    Dim drowNew As DataRow = dtabTarget.NewRow
                    CopyColumns(drowS, drowNew)
                    intIDMax += 1
                    intIDT = intIDMax
                    drowNew(strIDCol) = intIDT
                    dtabTarget.Rows.Add(drowNew)
                End If
                map(intIDS) = intIDT
            Next
        Next
        Return dicMap
    End Function

    ''' <summary>
    ''' Appends the selected entries with new IDs; references are mapped through dicMap, results
    ''' copied if vOpt says so. Entries equal in both languages to one in the file are skipped if
    ''' vOpt.mblnNoDoubleVoc. Stops at the edition's entry limit.
    ''' </summary>
    Private Shared Sub CopyEntries(ByVal vOpt As clsExportDBOpt, ByVal vSelection As clsSelection, ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vdicMap As Dictionary(Of String, Dictionary(Of Integer, Integer)), ByRef rintNCopied As Integer, ByRef rintNDouble As Integer, ByRef rblnLimit As Boolean)
        Dim hsKey As New HashSet(Of String)
        For Each drowT As DataRow In vVF.mdtabVoc.Rows
            hsKey.Add(EntryKey(drowT, vVF))
        Next
        vVF.CalcVocIDMax(vResults)

        For i As Integer = 1 To vSelection.Count
            Dim intIDS As Integer = vSelection.mintVocID(i)
            Dim drowS As DataRow = gVF.mdtabVoc.Rows.Find(intIDS)
            If drowS Is Nothing Then Continue For
            Dim strKey As String = EntryKey(drowS, gVF)
            If vOpt.mblnNoDoubleVoc AndAlso hsKey.Contains(strKey) Then
                rintNDouble += 1
                Continue For
            End If
            If Not gAccess.AllowsNewEntry(vVF.mdtabVoc, True) Then
                rblnLimit = True
                Exit For
            End If

            Dim drowT As DataRow = vVF.mdtabVoc.NewRow
            CopyColumns(drowS, drowT)
            Dim intIDT As Integer = vVF.mintVocIDMax + 1
            drowT(strCOL_INT_VOC_ID) = intIDT
            For Each kvp As KeyValuePair(Of String, Dictionary(Of Integer, Integer)) In vdicMap
                Dim strRefCol As String = clsVF.IDRefColumn(kvp.Key)
                If Not drowT.Table.Columns.Contains(strRefCol) Then Continue For
                Dim intRef As Integer = ObjInt(drowS(strRefCol), 0, 0)
                If kvp.Value.ContainsKey(intRef) Then
                    drowT(strRefCol) = kvp.Value(intRef)
                Else
                    drowT(strRefCol) = DBNull.Value
                End If
            Next
            vVF.mdtabVoc.Rows.Add(drowT)
            vVF.mintVocIDMax = intIDT

            vResults.ReDimResult(intIDT)
            If vOpt.mblnExportResults AndAlso intIDS <= gResults.intNResult Then vResults.CopyElement(intIDT, gResults, intIDS)

            hsKey.Add(strKey)
            rintNCopied += 1
        Next
    End Sub

    ''' <summary>
    ''' Appends to vStysTarget each style of vStysSource whose shortcut it lacks (the entries
    ''' name their styles by shortcut).
    ''' </summary>
    Private Shared Sub MergeStys(ByVal vStysTarget As clsSty, ByVal vStysSource As clsSty)
        For i As Integer = 0 To vStysSource.mintNSty - 1
            Dim blnFound As Boolean = False
            For j As Integer = 0 To vStysTarget.mintNSty - 1
                If vStysTarget.mSty(j).mstrShortcut = vStysSource.mSty(i).mstrShortcut Then blnFound = True
            Next
            If Not blnFound Then
                ReDim Preserve vStysTarget.mSty(vStysTarget.mintNSty)
                vStysTarget.mSty(vStysTarget.mintNSty) = vStysSource.mSty(i).Clone()
                vStysTarget.mintNSty += 1
            End If
        Next
        vStysTarget.CalcBackwardsExists()
    End Sub

    Private Shared Function EntryKey(ByVal vdrow As DataRow, ByVal vVF As clsVF) As String
        Return ObjStr(vdrow(vVF.mstrCOL_STR_ENT(1)), "", "") & vbNullChar & ObjStr(vdrow(vVF.mstrCOL_STR_ENT(2)), "", "")
    End Function

    ''' <summary>
    ''' Copies the values of the columns that both rows' tables have.
    ''' </summary>
    Private Shared Sub CopyColumns(ByVal vdrowSource As DataRow, ByVal vdrowTarget As DataRow)
        For Each col As DataColumn In vdrowSource.Table.Columns
            If vdrowTarget.Table.Columns.Contains(col.ColumnName) Then vdrowTarget(col.ColumnName) = vdrowSource(col)
        Next
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
