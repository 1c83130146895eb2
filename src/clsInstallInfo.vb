''' <summary>
''' What is installed: the program's folder, and the known media collections (the .mi3 files in
''' the program's folder "Media", named e.g. "Audio-WS-En-V3En.mi3").
''' </summary>
Friend Class clsInstallInfo

    Friend Enum menuProduct
        En = 0
        Fr
        It
        Sp
        Bu
        Th
        Multiple
    End Enum

    Friend mMediaCollKnown() As clsMediaCollKnown
    Friend mintNMediaCollKnown As Integer

    Friend Sub New()
        ReDim mMediaCollKnown(0)
        mintNMediaCollKnown = 0
        Try
            Dim strPath As String = IO.Path.Combine(PathProgram(), "Media")
            If IO.Directory.Exists(strPath) Then
                For Each strFile As String In IO.Directory.GetFiles(strPath, "*.mi3")
                    AddKnown(strPath, IO.Path.GetFileNameWithoutExtension(strFile))
                Next
            End If
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
        End Try
    End Sub

    Friend Shared Function PathProgram() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Adds the collection vstrFileBase if its name tells its media type and language.
    ''' </summary>
    Private Sub AddKnown(ByVal vstrPath As String, ByVal vstrFileBase As String)
        Dim strRest As String = vstrFileBase
        Dim eintScope As clsMediaCollKnown.menuScope = clsMediaCollKnown.menuScope.OnlyFull
        Dim eintMT As genuMT = CType(-1, genuMT)
        Dim eintLang As clsMediaCollKnown.menuLang = clsMediaCollKnown.menuLang.None
        Dim eintProduct As menuProduct = menuProduct.Multiple

        If strRest.StartsWith(clsMediaCollKnown.FileNameBitOfDemo()) Then
            eintScope = clsMediaCollKnown.menuScope.MainlyDemo
            strRest = strRest.Substring(clsMediaCollKnown.FileNameBitOfDemo().Length)
        End If
        For intMT As Integer = 0 To 4
            Dim strBit As String = clsMediaCollKnown.FileNameBitOfMedType(CType(intMT, genuMT))
            If strBit <> "" AndAlso strRest.StartsWith(strBit) Then eintMT = CType(intMT, genuMT) : strRest = strRest.Substring(strBit.Length) : Exit For
        Next
        For Each strBit As String In New String() {"WS-", "W-", "S-"}
            If strRest.StartsWith(strBit) Then strRest = strRest.Substring(strBit.Length) : Exit For
        Next
        For intLang As Integer = 1 To clsMediaCollKnown.mintN_LANG
            Dim strBit As String = clsMediaCollKnown.FileNameBitOfLang(CType(intLang, clsMediaCollKnown.menuLang))
            If strRest.StartsWith(strBit) Then eintLang = CType(intLang, clsMediaCollKnown.menuLang) : strRest = strRest.Substring(strBit.Length) : Exit For
        Next
        For intProduct As Integer = 0 To menuProduct.Multiple
            If strRest = clsMediaCollKnown.FileNameBitOfProduct(CType(intProduct, menuProduct)) Then eintProduct = CType(intProduct, menuProduct)
        Next
        If CInt(eintMT) < 0 Or eintLang = clsMediaCollKnown.menuLang.None Then Exit Sub

        mintNMediaCollKnown += 1
        ReDim Preserve mMediaCollKnown(mintNMediaCollKnown)
        mMediaCollKnown(mintNMediaCollKnown) = New clsMediaCollKnown(vstrPath, vstrFileBase, eintMT, eintLang, eintProduct, eintScope)
    End Sub

    ''' <summary>
    ''' The absolute folder of a media folder of the vocabulary file: an absolute folder stays;
    ''' a relative one lies beside the vocabulary file (vblnBesideVF and a file is open) or in the
    ''' program's folder. "" stays "".
    ''' </summary>
    Friend Function AbsolutePathVT3(ByVal vstrFolder As String, ByVal vblnBesideVF As Boolean, ByVal vAct As clsAct, ByVal vUser As clsUser) As String
        If String.IsNullOrEmpty(vstrFolder) Then Return ""
        If IO.Path.IsPathRooted(vstrFolder) Then Return vstrFolder
        If vblnBesideVF AndAlso vAct IsNot Nothing AndAlso vAct.PathFile <> "" Then Return PathAndFile(PathOf(vAct.PathFile), vstrFolder)
        Return PathAndFile(PathProgram(), vstrFolder)
    End Function
End Class
