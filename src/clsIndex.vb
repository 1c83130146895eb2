''' <summary>
''' An index of the vocabulary file: for each language the word lines of all entries, by their
''' text (keys in a clsIndexedStringArray, entries as clsIndexLangEntry). Training uses it to
''' accept the other right translations of an entry (twins). The index is kept in a file so that
''' it is built only when the vocabulary file has changed.
''' </summary>
Friend Class clsIndex

    Friend Shared ReadOnly mencUTF8 As New Text.UTF8Encoding(False)

    Private Const mintVERSION As Integer = 1
    Private Const mstrFILE As String = "VocIndex.idx"

    ' Per language 1 and 2: the keys and, per key ID, the entries that hold it
    Private mKeys(2) As clsIndexedStringArray
    Private mlstEntries(2) As List(Of List(Of clsIndexLangEntry))
    Private mintNVoc As Integer

    Friend Sub New()
        Dim intLang As Integer
        For intLang = 1 To 2
            mKeys(intLang) = New clsIndexedStringArray(CompareMethod.Text)
            mKeys(intLang).Clear()
            mlstEntries(intLang) = New List(Of List(Of clsIndexLangEntry))
            mlstEntries(intLang).Add(Nothing)
        Next intLang
    End Sub

    ''' <summary>
    ''' The key of a word line: its text without markup, trimmed, at most mintKEY_MAX_LEN chars.
    ''' </summary>
    Friend Shared Function KeyOfText(ByVal vstrText As String) As String
        Dim strKey As String = Trim(vstrText)
        If Len(strKey) > clsIndexLangEntry.mintKEY_MAX_LEN Then strKey = Strings.Left(strKey, clsIndexLangEntry.mintKEY_MAX_LEN)
        Return strKey
    End Function

    ''' <summary>
    ''' The word lines of an entry in voc markup: the texts between the tags.
    ''' </summary>
    Private Shared Function LinesOfEntry(ByVal vstrEntry As String) As List(Of String)
        Dim lstLin As New List(Of String)
        Dim strLin As String
        For Each strLin In Text.RegularExpressions.Regex.Split(vstrEntry, "\[[^\]]*\]")
            strLin = KeyOfText(strLin)
            If strLin <> "" Then lstLin.Add(strLin)
        Next strLin
        Return lstLin
    End Function

    Private Sub AddEntry(ByVal vintLang As Integer, ByVal vEntry As clsIndexLangEntry)
        Dim intID As Integer = mKeys(vintLang).ID(vEntry.mstrKey, True)
        Do While mlstEntries(vintLang).Count <= intID
            mlstEntries(vintLang).Add(Nothing)
        Loop
        If mlstEntries(vintLang)(intID) Is Nothing Then mlstEntries(vintLang)(intID) = New List(Of clsIndexLangEntry)
        mlstEntries(vintLang)(intID).Add(vEntry)
    End Sub

    Private Shared Function PathFileOf(ByVal vblnPersonal As Boolean) As String
        If vblnPersonal And gUser.mstrPathDataTmp <> "" Then Return IO.Path.Combine(gUser.mstrPathDataTmp, mstrFILE)
        Return IO.Path.Combine(IO.Path.GetTempPath(), mstrFILE)
    End Function

    ''' <summary>
    ''' Builds the index of vVF, or reads it from its file when that fits the file. Returns 0 when
    ''' done, -1 when cancelled (gNotify.Index_mblnCancelCreate) or the file could not be
    ''' written, -3 when the index file does not fit (a call with vblnIgnore builds it anew).
    ''' The path of the index is put into vDictIndex.
    ''' </summary>
    Friend Function Create(ByVal vVF As clsVF, ByVal vblnPersonal As Boolean, ByVal vblnWrite As Boolean, ByVal vblnIgnore As Boolean, ByVal vobjProgress As Object, ByVal vblnPhrases As Boolean, ByVal vblnQuiet As Boolean, ByVal vDictIndex As clsDictIndex) As Integer
        Dim strPathFile As String = PathFileOf(vblnPersonal)
        Dim dtrVoc As DataRow
        Dim intLang As Integer
        Dim intLin As Integer
        Dim lstLin As List(Of String)
        Try
            If Not vblnIgnore AndAlso IO.File.Exists(strPathFile) Then
                If Not LoadVT3(strPathFile, vVF.mdtabVoc.Rows.Count) Then Return -3
            Else
                For Each dtrVoc In vVF.mdtabVoc.Rows
                    Application.DoEvents()
                    If gNotify.Index_mblnCancelCreate Then Return -1
                    For intLang = 1 To 2
                        lstLin = LinesOfEntry(ObjStr(dtrVoc(vVF.mstrCOL_STR_ENT(intLang)), "", ""))
                        For intLin = 0 To lstLin.Count - 1
                            AddEntry(intLang, New clsIndexLangEntry(CInt(dtrVoc(strCOL_INT_VOC_ID)), intLin, False, lstLin(intLin)))
                        Next intLin
                    Next intLang
                Next dtrVoc
                mintNVoc = vVF.mdtabVoc.Rows.Count
                If vblnWrite Then SaveVT3(strPathFile)
            End If
            If Not vDictIndex Is Nothing Then vDictIndex.mstrIndexPathFile = strPathFile
            Return 0
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Header (version, vocabulary count), then per language the entry records, then the keys
    ''' after the records.
    ''' </summary>
    Private Sub SaveVT3(ByVal vstrPathFile As String)
        Dim intLang As Integer
        Dim lstAll As New List(Of clsIndexLangEntry)
        Dim intRefPos As Integer
        Dim intDataStart As Integer
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(vstrPathFile))
        Using bwr As New IO.BinaryWriter(IO.File.Create(vstrPathFile))
            bwr.Write(mintVERSION)
            bwr.Write(mintNVoc)
            For intLang = 1 To 2
                lstAll.Clear()
                For Each lst As List(Of clsIndexLangEntry) In mlstEntries(intLang)
                    If Not lst Is Nothing Then lstAll.AddRange(lst)
                Next lst
                intRefPos = 0
                For Each objEntry As clsIndexLangEntry In lstAll
                    objEntry.mintRefPos = intRefPos
                    objEntry.mshoRefLen = CShort(mencUTF8.GetByteCount(objEntry.mstrKey))
                    intRefPos += objEntry.mshoRefLen
                Next objEntry
                bwr.Write(lstAll.Count)
                bwr.Write(intRefPos)
                For Each objEntry As clsIndexLangEntry In lstAll
                    objEntry.SaveVT3Index(bwr)
                Next objEntry
                bwr.Flush()
                intDataStart = CInt(bwr.BaseStream.Position)
                For Each objEntry As clsIndexLangEntry In lstAll
                    objEntry.SaveVT3Key(bwr, intDataStart)
                Next objEntry
                bwr.BaseStream.Position = intDataStart + intRefPos
            Next intLang
        End Using
    End Sub

    Private Function LoadVT3(ByVal vstrPathFile As String, ByVal vintNVoc As Integer) As Boolean
        Dim intLang As Integer
        Dim intI As Integer
        Dim intN As Integer
        Dim intKeyLen As Integer
        Dim intDataStart As Integer
        Dim lstAll As New List(Of clsIndexLangEntry)
        Using brd As New IO.BinaryReader(IO.File.OpenRead(vstrPathFile))
            If brd.ReadInt32 <> mintVERSION Then Return False
            If brd.ReadInt32 <> vintNVoc Then Return False
            mintNVoc = vintNVoc
            For intLang = 1 To 2
                intN = brd.ReadInt32
                intKeyLen = brd.ReadInt32
                lstAll.Clear()
                For intI = 1 To intN
                    lstAll.Add(New clsIndexLangEntry(brd))
                Next intI
                intDataStart = CInt(brd.BaseStream.Position)
                For Each objEntry As clsIndexLangEntry In lstAll
                    objEntry.LoadVT3Key(brd, intDataStart)
                    AddEntry(intLang, objEntry)
                Next objEntry
                brd.BaseStream.Position = intDataStart + intKeyLen
            Next intLang
        End Using
        Return True
    End Function

End Class
