''' <summary>
''' Builds the media collections for one language from a folder chosen by the source type, then
''' answers key lookups by asking each collection in turn. The constructor fills mMediaColl through
''' GetMediaColls. GetMed, Dispose and MedCollCount all walk or measure that shared array, and each
''' treats Nothing as no collections.
''' </summary>
Class clsZMedCollServer
    Friend Const mstrFOLDER_CUT As String = "Audio_PCM_raw"
    Friend Const mstrFOLDER_MP3 As String = "Audio_MP3"
    '
    Private meintMT As genuMT = genuMT.Aud
    Private mISOLang As clsMediaCollKnown.menuLang
    Private mstrBasePath As String
    Friend mMediaColl As clsMediaColl()

    Friend Sub New(vstrBasePath As String, vISOLang As clsMediaCollKnown.menuLang, veintSource As frmMediaCompose.menuSource)

        mstrBasePath = vstrBasePath
        Call AddDirSep(mstrBasePath)
        mISOLang = vISOLang

        Select Case veintSource
            Case frmMediaCompose.menuSource.Database_PCM_raw
                mMediaColl = GetMediaColls(PathAndFile(mstrBasePath, mstrFOLDER_CUT))
            Case frmMediaCompose.menuSource.Database_MP3
                mMediaColl = GetMediaColls(PathAndFile(mstrBasePath, mstrFOLDER_MP3))
            Case Else
                ' If UnexpectedCase returns, mMediaColl stays Nothing, so GetMed then returns an
                ' empty string and MedCollCount returns 0.
                UnexpectedCase("")
        End Select

    End Sub

    Private Function GetMediaColls(vstrPath As String) As clsMediaColl()

        ' The file pattern is the media-type bit, an underscore, the language bit, a wildcard and
        ' the V6 suffix. Each match has that suffix stripped before it is passed to clsMediaColl.
        Dim astr() As String = SecureGetFiles(vstrPath,
             clsMediaCollKnown.FileNameBitOfMedType(meintMT) & "_" &
             clsMediaCollKnown.FileNameBitOfLang(mISOLang) & "*" & gstrSUFFIX_MI(genuVersion.V6))
        Dim aobjMedColl() As clsMediaColl
        Dim i As Integer

        If Not IsNothing(astr) AndAlso astr.Length <> 0 Then
            ReDim aobjMedColl(astr.Length - 1)
            For i = 0 To astr.Length - 1
                aobjMedColl(i) = New clsMediaColl(clsVF.menuAuthorType.Publisher,
                     genuVersion.V6, NoSuffix(astr(i), gstrSUFFIX_MI(genuVersion.V6), False), True)
            Next i
            Return aobjMedColl
        Else
            ' A Nothing or empty file list yields Nothing rather than an empty array, which the
            ' other members check for.
            Return Nothing
        End If

    End Function

    Friend ReadOnly Property MedCollCount As Integer
        Get
            If mMediaColl Is Nothing Then
                Return 0
            Else
                Return mMediaColl.Length
            End If
        End Get
    End Property

    Friend Sub Dispose()

        If mMediaColl Is Nothing Then
            Exit Sub
        ElseIf mMediaColl.Length = 0 Then
            Exit Sub
        End If

        Dim i As Integer

        ' Nothing entries are skipped, and the array itself is left in place after disposal.
        For i = 0 To mMediaColl.Length - 1
            If mMediaColl(i) IsNot Nothing Then
                Call mMediaColl(i).Dispose()
            End If
        Next i

    End Sub

    Friend Function GetMed(vstrKey As String, vstrPathTemp As String) As String

        If mMediaColl Is Nothing Then
            Return ""
        End If

        Dim strResult As String = ""
        Dim i As Integer

        ' The first collection returning a non-empty string wins, so file order sets priority. If
        ' no collection matches, the result stays empty.
        For i = 0 To mMediaColl.Length - 1
            If mMediaColl(i) Is Nothing Then
            Else
                strResult = mMediaColl(i).GetMed(meintMT, vstrKey, vstrPathTemp)
                If Not String.IsNullOrEmpty(strResult) Then
                    Exit For
                End If
            End If
        Next i

        Return strResult
    End Function

End Class
