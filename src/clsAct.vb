''' <summary>
''' Opens, saves and closes the vocabulary file and the user's data of it: the user options of
''' the file (.vfu), the learning results (.tr3, through clsResults) and the tutorial (.tu3),
''' kept in the user's training folder under the file's name.
''' </summary>
Friend Class clsAct

    ''' <summary>Suffix of vocabulary files.</summary>
    Friend Const mstrSUFFIX_VF As String = ".vok"
    Friend Const mstrSUFFIX_VF_USER_OPT As String = ".vfu"
    Friend Const mstrSUFFIX_RESULTS As String = ".tr3"
    Friend Const mstrSUFFIX_TUTORIAL As String = ".tu3"

    ''' <summary>Where the open file lies (the user's own folder or elsewhere).</summary>
    Friend meintLocation As clsFile.menuLocation
    Private mstrPathFile As String = ""

    ''' <summary>Path and name of the open vocabulary file ("" if none is open).</summary>
    Friend ReadOnly Property PathFile As String
        Get
            Return mstrPathFile
        End Get
    End Property

    ''' <summary>Name and suffix of the open vocabulary file, without its folder.</summary>
    Friend ReadOnly Property FileAndSuffix As String
        Get
            If mstrPathFile = "" Then Return ""
            Return IO.Path.GetFileName(mstrPathFile)
        End Get
    End Property

    ''' <summary>
    ''' A file of the user's data of the vocabulary file: training folder, file name without its
    ''' suffix, and vstrSuffix. "" while nobody is logged in or no file is open.
    ''' </summary>
    Friend Function PathFileUser(ByVal vUser As clsUser, ByVal vstrSuffix As String) As String
        If mstrPathFile = "" OrElse vUser Is Nothing OrElse vUser.mstrPathTrain = "" Then Return ""
        Return PathAndFile(vUser.mstrPathTrain, NoSuffix(IO.Path.GetFileName(mstrPathFile), mstrSUFFIX_VF) & vstrSuffix)
    End Function

    ''' <summary>
    ''' Opens the vocabulary file vstrPath + vstrFileAndSuffix and the user's data of it. A
    ''' missing or broken file gives its error (shown with vblnShowMsg) and leaves no file open.
    ''' </summary>
    Friend Function LoadVT3VF(ByVal vVF As clsVF, ByVal vUser As clsUser, ByVal vVFUserOpt As clsVFUserOpt, ByVal vResults As clsResults, _
                              ByVal vstrPath As String, ByVal vstrFileAndSuffix As String, ByVal vblnShowMsg As Boolean) As genuVFOpenError
        Dim strPathFile As String = PathAndFile(vstrPath, vstrFileAndSuffix)
        Dim eintResult As genuVFOpenError

        eintResult = vVF.Load(strPathFile)
        If eintResult <> genuVFOpenError.None Then
            mstrPathFile = ""
            If vblnShowMsg Then ErrorMsg(genuErrorLevel.Medium, Nothing, strPathFile, clsVF.OpenErrorText(eintResult))
            Return eintResult
        End If

        mstrPathFile = strPathFile
        If vUser IsNot Nothing AndAlso vUser.IsLoggedIn AndAlso IO.Path.GetFullPath(strPathFile).StartsWith(IO.Path.GetFullPath(clsUser.mstrPathRoot), StringComparison.OrdinalIgnoreCase) Then
            meintLocation = clsFile.menuLocation.Personal
        Else
            meintLocation = clsFile.menuLocation.Common
        End If
        vVFUserOpt.LoadVT3(PathFileUser(vUser, mstrSUFFIX_VF_USER_OPT))
        vResults.LoadVT3OrCreate(PathFileUser(vUser, mstrSUFFIX_RESULTS), vVF.mintVocIDMax)
        Return genuVFOpenError.None
    End Function

    ''' <summary>
    ''' Opens a vocabulary file into the program's globals, showing any error.
    ''' </summary>
    Friend Function LoadVT3VF(ByVal vstrPathFile As String) As genuVFOpenError
        Return LoadVT3VF(gVF, gUser, gVFUserOpt, gResults, PathOf(vstrPathFile), IO.Path.GetFileName(vstrPathFile), True)
    End Function

    ''' <summary>
    ''' Saves the vocabulary file where it was opened. With vblnShowMsg a success is confirmed.
    ''' </summary>
    Friend Function SaveVF(ByVal vVF As clsVF, ByVal vUser As clsUser, ByVal vblnShowMsg As Boolean) As Boolean
        If Not vVF.IsLoaded OrElse mstrPathFile = "" Then Return False
        vVF.CalcNVoc()
        If Not vVF.Save(mstrPathFile) Then Return False
        If vblnShowMsg Then MsgBox(Tx(Ty("Die Vokabeldatei '~1' wurde gespeichert."), FileAndSuffix), MsgBoxStyle.Information)
        Return True
    End Function

    ''' <summary>
    ''' Saves the user's data of the open file: the user options, the results and (if given) the
    ''' tutorial. Returns 0, or -1 if nothing could be saved (no file open, nobody logged in, an
    ''' error).
    ''' </summary>
    Friend Function SaveVT3VFUser(ByVal vVF As clsVF, ByVal vUser As clsUser, ByVal vVFUserOpt As clsVFUserOpt, ByVal vResults As clsResults, _
                                  Optional ByVal vTutorial As clsTutorial = Nothing) As Integer
        If Not vVF.IsLoaded Then Return -1
        Dim strPathFile As String = PathFileUser(vUser, mstrSUFFIX_VF_USER_OPT)
        If strPathFile = "" Then Return -1
        Try
            If Not vVFUserOpt.SaveVT3(strPathFile) Then Return -1
            vResults.SaveVT3(PathFileUser(vUser, mstrSUFFIX_RESULTS), vVF)
            If vTutorial IsNot Nothing Then
                ' clsTutorial writes its own file.
                If vTutorial.SaveVT3(PathFileUser(vUser, mstrSUFFIX_TUTORIAL)) < 0 Then Return -1
            End If
            Return 0
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, strPathFile, "")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Loads the user's tutorial of the open file. Returns the tutorial's result (&lt; 0 error).
    ''' </summary>
    Friend Function LoadVT3Tutorial(ByVal vVF As clsVF, ByVal vUser As clsUser, ByVal vTutorial As clsTutorial) As Integer
        If Not vVF.IsLoaded Then Return -1
        Dim strPathFile As String = PathFileUser(vUser, mstrSUFFIX_TUTORIAL)
        Try
            ' clsTutorial reads its own file; a missing file (or none while nobody is logged in)
            ' is a new tutorial.
            Return vTutorial.LoadVT3(strPathFile)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, strPathFile, "")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes the user's tutorial of the open file.
    ''' </summary>
    Friend Sub KillVT3Tutorial(ByVal vVF As clsVF, ByVal vUser As clsUser, ByVal vTutorial As clsTutorial)
        SecureKill(PathFileUser(vUser, mstrSUFFIX_TUTORIAL))
    End Sub

    ''' <summary>
    ''' Closes the vocabulary file: with vblnSaveUserData the user's data of it is saved (and the
    ''' tutorial if given), changes to the file are saved if it may be written, the user's
    ''' temporary files are deleted.
    ''' </summary>
    Friend Sub CloseVF(ByVal vVF As clsVF, ByVal vUser As clsUser, ByVal vVFUserOpt As clsVFUserOpt, ByVal vResults As clsResults, _
                       ByVal vblnSaveUserData As Boolean, ByVal vTutorial As clsTutorial)
        If Not vVF.IsLoaded Then Exit Sub
        If vblnSaveUserData Then SaveVT3VFUser(vVF, vUser, vVFUserOpt, vResults, vTutorial)
        If vVF.HasWriteAccess() AndAlso vVF.mdset.HasChanges() Then SaveVF(vVF, vUser, False)
        If vUser IsNot Nothing AndAlso vUser.mstrPathDataTmp <> "" AndAlso IO.Directory.Exists(vUser.mstrPathDataTmp) Then
            For Each strFile As String In IO.Directory.GetFiles(vUser.mstrPathDataTmp)
                SecureKill(strFile)
            Next
        End If
        vVF.Clear()
        vVFUserOpt.LoadVT3("")
        vResults.LoadVT3OrCreate("", 0)
        mstrPathFile = ""
    End Sub
End Class
