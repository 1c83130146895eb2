''' <summary>
''' A media collection: its index file ("&lt;name&gt;.mi3" or ".mi6", text in UTF-8) lists one
''' medium a line as "&lt;type&gt;&lt;TAB&gt;&lt;key&gt;&lt;TAB&gt;&lt;file&gt;" (type: the number
''' of genuMT, file relative to the folder of the index file). GetMed gives the file of a key.
''' </summary>
Friend Class clsMediaColl

    Private ReadOnly meintVersion As genuVersion
    Private ReadOnly mstrPathFileBase As String
    ' Key (lower case) of each type to the file.
    Private mdicFile As Dictionary(Of String, String)

    ''' <summary>
    ''' The collection (of the author type, such as the publisher) whose index file is
    ''' vstrPathFileBase plus the suffix of the version; with vblnReadNow its index is read at
    ''' once, else when it is first used.
    ''' </summary>
    Friend Sub New(ByVal veintAuthorType As clsVF.menuAuthorType, ByVal veintVersion As genuVersion, ByVal vstrPathFileBase As String, ByVal vblnReadNow As Boolean)
        DoNothingWith(veintAuthorType)
        meintVersion = veintVersion
        mstrPathFileBase = vstrPathFileBase
        If vblnReadNow Then ReadIndex()
    End Sub

    Friend ReadOnly Property PathFileIndex As String
        Get
            Return mstrPathFileBase & gstrSUFFIX_MI(meintVersion)
        End Get
    End Property

    Private Sub ReadIndex()
        Dim astrPart() As String
        mdicFile = New Dictionary(Of String, String)
        If Not FileExists(PathFileIndex) Then Exit Sub
        Try
            For Each strLine As String In IO.File.ReadAllLines(PathFileIndex, Text.Encoding.UTF8)
                astrPart = strLine.Split(ControlChars.Tab)
                If astrPart.Length >= 3 AndAlso astrPart(1).Trim <> "" Then
                    mdicFile(astrPart(0).Trim & ControlChars.Tab & LCase(astrPart(1).Trim)) = astrPart(2).Trim
                End If
            Next
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, PathFileIndex, "")
        End Try
    End Sub

    ''' <summary>
    ''' The file of the medium of the type with the key; "" if the collection has none or its
    ''' file is missing. vstrPathTemp is the folder for media that must be unpacked first (the
    ''' files of this collection lie open, so it is not used).
    ''' </summary>
    Friend Function GetMed(ByVal veintMT As genuMT, ByVal vstrKey As String, ByVal vstrPathTemp As String) As String
        Dim strFile As String = Nothing
        Dim strPathFile As String
        DoNothingWith(vstrPathTemp)
        If mdicFile Is Nothing Then ReadIndex()
        If vstrKey Is Nothing Then Return ""
        If Not mdicFile.TryGetValue(CInt(veintMT).ToString & ControlChars.Tab & LCase(vstrKey.Trim), strFile) Then Return ""
        strPathFile = PathAndFile(PathOf(PathFileIndex), strFile)
        If Not FileExists(strPathFile) Then Return ""
        Return strPathFile
    End Function

    ''' <summary>Frees the index.</summary>
    Friend Sub Dispose()
        mdicFile = Nothing
    End Sub

End Class
