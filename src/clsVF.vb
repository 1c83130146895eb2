''' <summary>
''' The open vocabulary file: a DataSet with the vocabulary table "Voc" (key "Nr", the entries of
''' the two languages in "L1"/"L2", their captions in "C1"/"C2", "DateCreated", "DateChanged" and
''' the category columns), the category tables, the styles ("_Sty") and the file's settings
''' ("_Info": languages, main styles, access strings ...). On disk it is the DataSet's own XML
''' with its schema.
''' </summary>
Friend Class clsVF

    Friend Enum menuAuthorType
        User = 0
        Publisher = 1
    End Enum

    ''' <summary>
    ''' Paragraph factors of the styles that are named by the vocabulary file's panes.
    ''' </summary>
    Friend Enum menuSty
        conQuPara = clsSty.menuPara.Con
    End Enum

    ''' <summary>
    ''' The folders (relative to the vocabulary file, or absolute) where the media of one
    ''' language and media type are looked up.
    ''' </summary>
    Friend Class clsMediaSource
        Friend mlstFolder As New List(Of String)

        Friend ReadOnly Property FirstFolder As String
            Get
                If mlstFolder.Count = 0 Then Return ""
                Return mlstFolder(0)
            End Get
        End Property
    End Class

    Friend Const mstrTABLE_VOC As String = "Voc"
    Friend Const mstrTABLE_INFO As String = "_Info"
    Private Const mstrCOL_KEY As String = "Key"
    Private Const mstrCOL_VALUE As String = "Value"
    Private Const mstrCOL_AUTHOR As String = "Author"
    Private Const mstrID_SUFFIX As String = "_Nr"
    Private Const mstrIDREF_SUFFIX As String = "_Ref"
    Private Const mstrMEDIA_FOLDER_DEFAULT As String = "Media"

    ''' <summary>
    ''' Columns of the entries (index 1 and 2 are the languages).
    ''' </summary>
    Friend ReadOnly mstrCOL_STR_ENT() As String = {"", "L1", "L2"}
    ''' <summary>
    ''' Columns of the captions of the entries (the first line, without tags), kept by
    ''' VocCaptRefresh.
    ''' </summary>
    Friend ReadOnly mstrCOL_STR_CAPT() As String = {"", "C1", "C2"}

    Friend mdset As DataSet
    Friend mdtabVoc As DataTable

    ' Languages (1 and 2) and their settings.
    Friend mstrLang(2) As String
    Friend mintMainSty(2) As Integer
    Friend mshoMainCS(2) As Short
    Friend mstrSpecialChar(2) As String
    Friend mAutoTexts(2) As clsAutoText
    Friend mMediaSources(2)() As clsMediaSource

    ' Styles of the file, and the user's own styles for it (Nothing if none).
    Friend StysCommon As clsSty
    Friend StysUser As clsSty

    ' Authors.
    Friend mblnEnterAuthor As Boolean
    Friend meintAuthorType As menuAuthorType

    ' Counters.
    Friend mintNVoc As Integer
    Friend mintVocIDMax As Integer

    ' Fields that the edit view and the sort may offer, and the file's choice of them.
    Friend mstrAllowEditVoc As String
    Friend mstrSetEditVoc As String
    Friend mstrAllowSort As String
    Friend mstrSetSort As String

    ' Time of the last change of the entries (the search index is older if made before it).
    Friend mdtmIndexDateTime As Date

    Private mblnLoaded As Boolean
    Private mblnWriteAccess As Boolean
    Private mstrPathFile As String = ""

    Friend Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' The styles in use: the user's own styles if there are any, else those of the file.
    ''' </summary>
    Friend ReadOnly Property Stys As clsSty
        Get
            If StysUser IsNot Nothing Then Return StysUser
            Return StysCommon
        End Get
    End Property

    Friend ReadOnly Property IsLoaded As Boolean
        Get
            Return mblnLoaded
        End Get
    End Property

    Friend ReadOnly Property PathFile As String
        Get
            Return mstrPathFile
        End Get
    End Property

    ' ===================== Structure =====================

    Friend Shared Function IDColumn(ByVal vstrTable As String) As String
        Return vstrTable & mstrID_SUFFIX
    End Function

    Friend Shared Function IDRefColumn(ByVal vstrTable As String) As String
        Return vstrTable & mstrIDREF_SUFFIX
    End Function

    Friend Shared Function TableOfIDRefColumn(ByVal vstrColumn As String) As String
        If vstrColumn.EndsWith(mstrIDREF_SUFFIX) Then Return vstrColumn.Substring(0, vstrColumn.Length - mstrIDREF_SUFFIX.Length)
        Return vstrColumn
    End Function

    Private Shared Function IsInternalTable(ByVal vstrTable As String) As Boolean
        Return vstrTable = mstrTABLE_VOC OrElse vstrTable.StartsWith("_")
    End Function

    ''' <summary>
    ''' The field type of a column of the vocabulary table. A category column is a reference
    ''' ("Table_Ref", an integer) or holds its value itself: a number, a text or, if its table
    ''' has the column "Alias", an attribute.
    ''' </summary>
    Friend Shared Function GetFieldType(ByVal vcol As DataColumn) As genuFT
        Dim strName As String = vcol.ColumnName
        Select Case strName
            Case strCOL_INT_VOC_ID : Return genuFT.VocID
            Case "L1", "L2" : Return genuFT.VocEntry
            Case "C1", "C2" : Return genuFT.VocCapt
            Case "DateCreated" : Return genuFT.DateCreated
            Case "DateChanged" : Return genuFT.DateChanged
        End Select
        Dim dset As DataSet = Nothing
        If vcol.Table IsNot Nothing Then dset = vcol.Table.DataSet
        If dset Is Nothing Then Return genuFT.Unknown
        If strName.EndsWith(mstrIDREF_SUFFIX) AndAlso dset.Tables.Contains(TableOfIDRefColumn(strName)) Then Return genuFT.SelRef
        If dset.Tables.Contains(strName) AndAlso Not IsInternalTable(strName) Then
            If dset.Tables(strName).Columns.Contains("Alias") Then Return genuFT.SelAttr
            Select Case Type.GetTypeCode(vcol.DataType)
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal, TypeCode.Byte
                    Return genuFT.SelNum
                Case Else
                    Return genuFT.SelText
            End Select
        End If
        Return genuFT.Unknown
    End Function

    ''' <summary>
    ''' The field type of a vocabulary column by name; a category table's name gives RefCont.
    ''' </summary>
    Friend Function GetFieldType(ByVal vstrName As String) As genuFT
        If mdtabVoc.Columns.Contains(vstrName) Then Return GetFieldType(mdtabVoc.Columns(vstrName))
        If TableExists(vstrName) Then Return genuFT.RefCont
        Return genuFT.Unknown
    End Function

    Friend Function VocColumnExists(ByVal vstrColumn As String) As Boolean
        Return mdtabVoc.Columns.Contains(vstrColumn)
    End Function

    ''' <summary>
    ''' True for a category table of the file (not the vocabulary table or an internal one).
    ''' </summary>
    Friend Function TableExists(ByVal vstrTable As String) As Boolean
        If String.IsNullOrEmpty(vstrTable) OrElse IsInternalTable(vstrTable) Then Return False
        Return mdset.Tables.Contains(vstrTable)
    End Function

    ''' <summary>
    ''' The real column of a field alias: "1" and "2" are the captions of the languages.
    ''' </summary>
    Friend Function FieldNameReal(ByVal vstrAlias As String) As String
        Select Case vstrAlias
            Case "1" : Return mstrCOL_STR_CAPT(1)
            Case "2" : Return mstrCOL_STR_CAPT(2)
            Case Else : Return vstrAlias
        End Select
    End Function

    Friend Function FieldNameAlias(ByVal vstrReal As String) As String
        If vstrReal = mstrCOL_STR_CAPT(1) Then Return "1"
        If vstrReal = mstrCOL_STR_CAPT(2) Then Return "2"
        Return vstrReal
    End Function

    ''' <summary>
    ''' The field vstrField of the row of the category table whose ID is vintID ("" if none).
    ''' </summary>
    Friend Function GetTableCont(ByVal vstrTable As String, ByVal vintID As Integer, ByVal vstrField As String) As String
        If Not mdset.Tables.Contains(vstrTable) Then Return ""
        Dim tab As DataTable = mdset.Tables(vstrTable)
        Dim strID As String = IDColumn(vstrTable)
        If Not tab.Columns.Contains(strID) OrElse Not tab.Columns.Contains(vstrField) Then Return ""
        For Each row As DataRow In tab.Rows
            If ObjInt(row(strID), 0, 0) = vintID Then Return ObjStr(row(vstrField), "", "")
        Next
        Return ""
    End Function

    Friend Function IDMaxOfTable(ByVal vstrTable As String) As Integer
        Dim intMax As Integer = 0
        If Not mdset.Tables.Contains(vstrTable) Then Return 0
        Dim tab As DataTable = mdset.Tables(vstrTable)
        Dim strID As String = IDColumn(vstrTable)
        If Not tab.Columns.Contains(strID) Then Return 0
        For Each row As DataRow In tab.Rows
            ' A row deleted and not yet saved keeps its ID until the file is saved.
            intMax = MaxInt(intMax, ObjInt(row(strID, If(row.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Default)), 0, 0))
        Next
        Return intMax
    End Function

    ''' <summary>
    ''' Adds the file's category fields to a text file's field list (and its combo box).
    ''' </summary>
    Friend Sub FieldsToCbo(ByVal vcbo As ComboBox, ByVal vFields As clsTextFileFields)
        For Each col As DataColumn In mdtabVoc.Columns
            Dim eintFT As genuFT = GetFieldType(col)
            Select Case eintFT
                Case genuFT.SelRef
                    Dim strTable As String = TableOfIDRefColumn(col.ColumnName)
                    vFields.Add(vcbo, genuFT.RefCont, strTable, strTable, strTable, col.ColumnName)
                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    vFields.Add(vcbo, eintFT, col.ColumnName, mstrTABLE_VOC, col.ColumnName)
            End Select
        Next
    End Sub

    ' ===================== Entries =====================

    Friend Sub CalcNVoc()
        mintNVoc = mdtabVoc.Rows.Count
    End Sub

    ''' <summary>
    ''' The highest entry number; the results (if given) are made to cover it.
    ''' </summary>
    Friend Sub CalcVocIDMax(ByVal vResults As clsResults)
        Dim intMax As Integer = 0
        For Each row As DataRow In mdtabVoc.Rows
            If row.RowState <> DataRowState.Deleted Then intMax = MaxInt(intMax, ObjInt(row(strCOL_INT_VOC_ID), 0, 0))
        Next
        mintVocIDMax = intMax
        If vResults IsNot Nothing AndAlso vResults.intNResult < intMax Then vResults.ReDimResult(intMax)
    End Sub

    ''' <summary>
    ''' The caption of an entry: the first line ("[lin]") without its tags.
    ''' </summary>
    Friend Shared Function CaptionOfEntry(ByVal vstrEntry As String) As String
        Dim strLin As String = TagCont(1, If(vstrEntry, ""), "[lin]", "[/lin]", False, If(vstrEntry, ""))
        Dim strSep As String
        ' Separators ("[sep]...[/sep]") are layout, not text.
        Do
            strSep = TagCont(1, strLin, "[sep]", "[/sep]", True, "")
            If strSep = "" Then Exit Do
            strLin = strLin.Replace(strSep, "")
        Loop
        strLin = strLin.Replace("[H61]", ChrW(1)).Replace("[H63]", ChrW(2))
        strLin = RemoveTags(strLin, "[", "]")
        Return Trim(strLin.Replace(ChrW(1), "[").Replace(ChrW(2), "]"))
    End Function

    ''' <summary>
    ''' Rebuilds the caption of language vintLang from its entry.
    ''' </summary>
    Friend Sub VocCaptRefresh(ByVal vrow As DataRow, ByVal vintLang As Integer)
        If vrow Is Nothing Or vintLang < 1 Or vintLang > 2 Then Exit Sub
        vrow(mstrCOL_STR_CAPT(vintLang)) = CaptionOfEntry(ObjStr(vrow(mstrCOL_STR_ENT(vintLang)), "", ""))
    End Sub

    ''' <summary>
    ''' Rebuilds the computed fields (the captions) of every entry.
    ''' </summary>
    Friend Sub CalcVocFields()
        For Each row As DataRow In mdtabVoc.Rows
            If row.RowState = DataRowState.Deleted Then Continue For
            For intLang As Integer = 1 To 2
                Dim strCapt As String = CaptionOfEntry(ObjStr(row(mstrCOL_STR_ENT(intLang)), "", ""))
                If ObjStr(row(mstrCOL_STR_CAPT(intLang)), "", "") <> strCapt Then row(mstrCOL_STR_CAPT(intLang)) = strCapt
            Next
        Next
    End Sub

    ''' <summary>
    ''' Adds the user's shortcut to the entry's authors (comma-separated), once.
    ''' </summary>
    Friend Sub AuthorAdd(ByVal vrow As DataRow, ByVal vstrShortcut As String)
        If vrow Is Nothing OrElse vstrShortcut = "" Then Exit Sub
        If Not mdtabVoc.Columns.Contains(mstrCOL_AUTHOR) Then mdtabVoc.Columns.Add(mstrCOL_AUTHOR, GetType(String))
        Dim strAuthors As String = ObjStr(vrow(mstrCOL_AUTHOR), "", "")
        If Array.IndexOf(strAuthors.Split(","c), vstrShortcut) >= 0 Then Exit Sub
        vrow(mstrCOL_AUTHOR) = IIfStr(strAuthors = "", vstrShortcut, strAuthors & "," & vstrShortcut)
    End Sub

    ''' <summary>
    ''' Marks the entries as changed now (a search index made before is out of date).
    ''' </summary>
    Friend Sub IndexDateTimeSet()
        mdtmIndexDateTime = Now
    End Sub

    ''' <summary>
    ''' Shows the chapter (the first reference category, "Kapitel" if the file has it) of the
    ''' entry in the status line; 0 (or an exam) clears it.
    ''' </summary>
    Friend Sub ShowChapter(ByVal vintVocID As Integer, ByVal vUnitOpt As clsUnitOpt)
        Dim strChapter As String = ""
        If vintVocID > 0 AndAlso Not (vUnitOpt IsNot Nothing AndAlso vUnitOpt.mblnExamRunning) Then
            Dim row As DataRow = mdtabVoc.Rows.Find(vintVocID)
            Dim strTable As String = ChapterTable()
            If row IsNot Nothing AndAlso strTable <> "" Then
                strChapter = GetTableCont(strTable, ObjInt(row(IDRefColumn(strTable)), 0, 0), strTable)
            End If
        End If
        If gStatus IsNot Nothing Then
            gStatus.mstrChapter = strChapter
            gStatus.Show()
        End If
    End Sub

    Private Function ChapterTable() As String
        If mdtabVoc.Columns.Contains(IDRefColumn("Kapitel")) AndAlso TableExists("Kapitel") Then Return "Kapitel"
        For Each col As DataColumn In mdtabVoc.Columns
            If GetFieldType(col) = genuFT.SelRef Then Return TableOfIDRefColumn(col.ColumnName)
        Next
        Return ""
    End Function

    ' ===================== Languages and styles =====================

    ''' <summary>
    ''' The style tag that starts a line of language vintLang ("[sty x]" of its main style). With
    ''' vblnAlways False the standard style gives "" (it needs no tag).
    ''' </summary>
    Friend Function PreStyOfLang(ByVal vintLang As Integer, Optional ByVal vblnAlways As Boolean = False) As String
        Dim intSty As Integer = Stys.ValidStyMainInd(mintMainSty(MinMaxInt(vintLang, 1, 2)))
        If intSty = 0 And Not vblnAlways Then Return ""
        Return "[sty " & Stys.mSty(intSty).mstrShortcut & "]"
    End Function

    ''' <summary>
    ''' The character set of language vintLang (1 or 2); any other index gives the default set.
    ''' </summary>
    Friend Function MainCS(ByVal vintLang As Integer) As Byte
        If vintLang < 1 Or vintLang > 2 Then Return 1
        Return CByte(MinMaxInt(mshoMainCS(vintLang), 0, 255))
    End Function

    ''' <summary>
    ''' True if language vintLang is typed through an input method (East Asian character sets).
    ''' </summary>
    Friend Function IMESupport(ByVal vintLang As Integer) As Boolean
        Select Case MainCS(vintLang)
            Case 128, 129, 130, 134, 136 : Return True
            Case Else : Return False
        End Select
    End Function

    ' ===================== Access =====================

    Friend Function HasWriteAccess() As Boolean
        Return mblnLoaded And mblnWriteAccess
    End Function

    ''' <summary>
    ''' Gets the right to change the file: it must exist, be writable and not be in use.
    ''' </summary>
    Friend Function SetWriteAccess(ByVal veintLocation As clsFile.menuLocation, ByVal vstrPathFile As String, ByVal vblnShowMsg As Boolean) As genuVFOpenError
        Dim eintResult As genuVFOpenError = genuVFOpenError.None
        mblnWriteAccess = False
        Try
            If Not FileExists(vstrPathFile) Then
                eintResult = genuVFOpenError.NotFound
            ElseIf (IO.File.GetAttributes(vstrPathFile) And IO.FileAttributes.ReadOnly) <> 0 Then
                eintResult = genuVFOpenError.NoAccess
            Else
                Using fst As New IO.FileStream(vstrPathFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                End Using
            End If
        Catch excAccess As UnauthorizedAccessException
            eintResult = genuVFOpenError.NoAccess
        Catch excIO As IO.IOException
            ' In use by another program.
            eintResult = genuVFOpenError.NoAccess
        End Try
        If eintResult = genuVFOpenError.None Then
            mblnWriteAccess = True
        ElseIf vblnShowMsg Then
            ErrorMsg(genuErrorLevel.Medium, Nothing, vstrPathFile, OpenErrorText(eintResult))
        End If
        Return eintResult
    End Function

    Friend Function SetReadAccess() As genuVFOpenError
        mblnWriteAccess = False
        If Not mblnLoaded Then Return genuVFOpenError.NotFound
        Return genuVFOpenError.None
    End Function

    Friend Shared Function OpenErrorText(ByVal veintError As genuVFOpenError) As String
        Select Case veintError
            Case genuVFOpenError.NotFound : Return Ty("Die Vokabeldatei wurde nicht gefunden.")
            Case genuVFOpenError.NoAccess : Return Ty("Die Vokabeldatei ist schreibgeschützt oder wird gerade von einem anderen Programm verwendet.")
            Case genuVFOpenError.Invalid : Return Ty("Die Datei ist keine lesbare Vokabeldatei.")
            Case Else : Return ""
        End Select
    End Function

    ' ===================== Load and save =====================

    ''' <summary>
    ''' The empty state: no file, an empty vocabulary table, the standard styles and languages.
    ''' </summary>
    Friend Sub Clear()
        mdset = New DataSet("VF")
        mdtabVoc = NewVocTable()
        mdset.Tables.Add(mdtabVoc)
        mstrLang(1) = Ty("Deutsch")
        mstrLang(2) = Ty("Englisch")
        For i As Integer = 1 To 2
            mintMainSty(i) = 0
            mshoMainCS(i) = 1
            mstrSpecialChar(i) = ""
            mAutoTexts(i) = New clsAutoText
            ReDim mMediaSources(i)(4)
            For intMT As Integer = 0 To 4
                mMediaSources(i)(intMT) = New clsMediaSource
                mMediaSources(i)(intMT).mlstFolder.Add(mstrMEDIA_FOLDER_DEFAULT)
            Next
        Next
        mAutoTexts(0) = New clsAutoText
        StysCommon = New clsSty
        StysUser = Nothing
        mblnEnterAuthor = False
        meintAuthorType = menuAuthorType.User
        mintNVoc = 0
        mintVocIDMax = 0
        mstrAllowEditVoc = ""
        mstrSetEditVoc = ""
        mstrAllowSort = ""
        mstrSetSort = ""
        mdtmIndexDateTime = Date.MinValue
        mblnLoaded = False
        mblnWriteAccess = False
        mstrPathFile = ""
        CalcAllow()
    End Sub

    Private Shared Function NewVocTable() As DataTable
        Dim tab As New DataTable(mstrTABLE_VOC)
        Dim colNr As DataColumn = tab.Columns.Add(strCOL_INT_VOC_ID, GetType(Integer))
        tab.Columns.Add("L1", GetType(String))
        tab.Columns.Add("L2", GetType(String))
        tab.Columns.Add("C1", GetType(String))
        tab.Columns.Add("C2", GetType(String))
        tab.Columns.Add("DateCreated", GetType(Date))
        tab.Columns.Add("DateChanged", GetType(Date))
        tab.PrimaryKey = New DataColumn() {colNr}
        Return tab
    End Function

    ''' <summary>
    ''' The fields offered by default: number, captions, dates and every category.
    ''' </summary>
    Private Sub CalcAllow()
        Dim strEdit As String = "{Nr}{1}{2}"
        Dim strSort As String = "[Nr][1][2]"
        For Each col As DataColumn In mdtabVoc.Columns
            Select Case GetFieldType(col)
                Case genuFT.SelRef
                    Dim strTable As String = TableOfIDRefColumn(col.ColumnName)
                    strEdit &= "{" & strTable & ".[" & strTable & "]}"
                    strSort &= "[" & strTable & "]"
                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    strEdit &= "{" & col.ColumnName & "}"
                    strSort &= "[" & col.ColumnName & "]"
            End Select
        Next
        If mstrAllowEditVoc = "" Then mstrAllowEditVoc = strEdit & "{DateCreated}{DateChanged}"
        If mstrAllowSort = "" Then mstrAllowSort = strSort & "[DateCreated][DateChanged]"
    End Sub

    Private Function InfoGet(ByVal vstrKey As String, ByVal vstrDefault As String) As String
        If Not mdset.Tables.Contains(mstrTABLE_INFO) Then Return vstrDefault
        For Each row As DataRow In mdset.Tables(mstrTABLE_INFO).Rows
            If ObjStr(row(mstrCOL_KEY), "", "") = vstrKey Then Return ObjStr(row(mstrCOL_VALUE), "", "")
        Next
        Return vstrDefault
    End Function

    ''' <summary>
    ''' Reads the file. A missing or unreadable file leaves the empty state and returns its
    ''' error; nothing is thrown.
    ''' </summary>
    Friend Function Load(ByVal vstrPathFile As String) As genuVFOpenError
        Clear()
        If Not FileExists(vstrPathFile) Then Return genuVFOpenError.NotFound
        Try
            Dim dset As New DataSet
            dset.ReadXml(vstrPathFile, XmlReadMode.ReadSchema)
            If Not dset.Tables.Contains(mstrTABLE_VOC) Then Return genuVFOpenError.Invalid
            Dim tab As DataTable = dset.Tables(mstrTABLE_VOC)
            For Each strCol As String In New String() {strCOL_INT_VOC_ID, "L1", "L2"}
                If Not tab.Columns.Contains(strCol) Then Return genuVFOpenError.Invalid
            Next
            If tab.Columns(strCOL_INT_VOC_ID).DataType IsNot GetType(Integer) Then Return genuVFOpenError.Invalid
            ' Columns that a file may lack are added.
            For Each strCol As String In New String() {"C1", "C2"}
                If Not tab.Columns.Contains(strCol) Then tab.Columns.Add(strCol, GetType(String))
            Next
            For Each strCol As String In New String() {"DateCreated", "DateChanged"}
                If Not tab.Columns.Contains(strCol) Then tab.Columns.Add(strCol, GetType(Date))
            Next
            If tab.PrimaryKey.Length = 0 Then tab.PrimaryKey = New DataColumn() {tab.Columns(strCOL_INT_VOC_ID)}

            mdset = dset
            mdtabVoc = tab
            mstrLang(1) = InfoGet("Lang1", mstrLang(1))
            mstrLang(2) = InfoGet("Lang2", mstrLang(2))
            StysCommon.FromDataSet(dset)
            For i As Integer = 1 To 2
                mintMainSty(i) = CultInt(InfoGet("MainSty" & i, "0"), 0)
                mshoMainCS(i) = CShort(MinMaxInt(CultInt(InfoGet("MainCS" & i, "1"), 1), 0, 255))
                mstrSpecialChar(i) = InfoGet("SpecialChar" & i, "")
                mAutoTexts(i).mstrText(clsAutoText.menuAutoType.Puz) = InfoGet("AutoTextPuz" & i, "")
                For intMT As Integer = 0 To 4
                    Dim strFolders As String = InfoGet("Media" & i & "_" & intMT, mstrMEDIA_FOLDER_DEFAULT)
                    mMediaSources(i)(intMT).mlstFolder.Clear()
                    For Each strFolder As String In strFolders.Split("|"c)
                        If strFolder <> "" Then mMediaSources(i)(intMT).mlstFolder.Add(strFolder)
                    Next
                Next
            Next
            mblnEnterAuthor = (InfoGet("EnterAuthor", "0") = "1")
            meintAuthorType = CType(CultInt(InfoGet("AuthorType", "0"), 0), menuAuthorType)
            mstrAllowEditVoc = InfoGet("AllowEditVoc", "")
            mstrSetEditVoc = InfoGet("SetEditVoc", "")
            mstrAllowSort = InfoGet("AllowSort", "")
            mstrSetSort = InfoGet("SetSort", "")
            CalcAllow()
            CalcVocFields()
            mdset.AcceptChanges()
            CalcNVoc()
            CalcVocIDMax(Nothing)
            mstrPathFile = vstrPathFile
            mblnLoaded = True
            Return genuVFOpenError.None
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, vstrPathFile, "")
            Clear()
            Return genuVFOpenError.Invalid
        End Try
    End Function

    ''' <summary>
    ''' Writes the file (the file's settings into "_Info", the styles into "_Sty"), first to a
    ''' temporary file that then replaces the old one. Returns False (reported) on failure.
    ''' </summary>
    Friend Function Save(ByVal vstrPathFile As String) As Boolean
        Dim strTmp As String = vstrPathFile & ".tmp"
        Try
            If mdset.Tables.Contains(mstrTABLE_INFO) Then mdset.Tables.Remove(mstrTABLE_INFO)
            Dim tabInfo As New DataTable(mstrTABLE_INFO)
            tabInfo.Columns.Add(mstrCOL_KEY, GetType(String))
            tabInfo.Columns.Add(mstrCOL_VALUE, GetType(String))
            tabInfo.Rows.Add("Lang1", mstrLang(1))
            tabInfo.Rows.Add("Lang2", mstrLang(2))
            For i As Integer = 1 To 2
                tabInfo.Rows.Add("MainSty" & i, CStr(mintMainSty(i)))
                tabInfo.Rows.Add("MainCS" & i, CStr(mshoMainCS(i)))
                tabInfo.Rows.Add("SpecialChar" & i, mstrSpecialChar(i))
                tabInfo.Rows.Add("AutoTextPuz" & i, mAutoTexts(i).mstrText(clsAutoText.menuAutoType.Puz))
                For intMT As Integer = 0 To 4
                    tabInfo.Rows.Add("Media" & i & "_" & intMT, String.Join("|", mMediaSources(i)(intMT).mlstFolder.ToArray()))
                Next
            Next
            tabInfo.Rows.Add("EnterAuthor", IIfStr(mblnEnterAuthor, "1", "0"))
            tabInfo.Rows.Add("AuthorType", CStr(CInt(meintAuthorType)))
            tabInfo.Rows.Add("AllowEditVoc", mstrAllowEditVoc)
            tabInfo.Rows.Add("SetEditVoc", mstrSetEditVoc)
            tabInfo.Rows.Add("AllowSort", mstrAllowSort)
            tabInfo.Rows.Add("SetSort", mstrSetSort)
            mdset.Tables.Add(tabInfo)
            StysCommon.ToDataSet(mdset)

            CreateDirTree(vstrPathFile, True)
            mdset.WriteXml(strTmp, XmlWriteMode.WriteSchema)
            If IO.File.Exists(vstrPathFile) Then
                IO.File.Copy(strTmp, vstrPathFile, True)
                IO.File.Delete(strTmp)
            Else
                IO.File.Move(strTmp, vstrPathFile)
            End If
            mdset.AcceptChanges()
            mstrPathFile = vstrPathFile
            Return True
        Catch exc As Exception
            SecureKill(strTmp)
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, Ty("Die Vokabeldatei konnte nicht gespeichert werden."))
            Return False
        End Try
    End Function
End Class
