''' <summary>
''' The logged-in user: name, shortcut, counters and the user's data folders below the
''' application-data folder (Vokabeltrainer\Benutzer\&lt;shortcut&gt;), created on demand.
''' </summary>
Friend Class clsUser

    Private Const mstrFILE As String = "User.ini"

    ''' <summary>
    ''' Folder that holds every user's folder. Tests set another folder.
    ''' </summary>
    Friend Shared mstrPathRoot As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Vokabeltrainer")

    Friend mstrName As String = ""
    Private mstrShortcut As String = ""

    ' Number of sessions (the login's value is kept to see whether this session was counted).
    Friend mintSession As Integer = 0
    Friend mintSessionAtLogin As Integer = 0
    ' Edit statistics: entries changed and characters typed.
    Friend mintEditVoc As Integer = 0
    Friend mintEditPoints As Integer = 0
    Friend mdtmLastLogin As Date = Date.MinValue

    ' Folders of the user; each ends with a directory separator.
    Friend mstrPathTrain As String = ""
    Friend mstrPathTxt As String = ""
    Friend mstrPathDataTmp As String = ""

    Friend Property Shortcut As String
        Get
            Return mstrShortcut
        End Get
        Set(ByVal value As String)
            mstrShortcut = Trim(value)
        End Set
    End Property

    ''' <summary>
    ''' The user's own folder ("" while nobody is logged in).
    ''' </summary>
    Friend ReadOnly Property PathUser As String
        Get
            If mstrShortcut = "" Then Return IO.Path.Combine(mstrPathRoot, "Benutzer")
            Return IO.Path.Combine(IO.Path.Combine(mstrPathRoot, "Benutzer"), FileNameOf(mstrShortcut))
        End Get
    End Property

    Friend ReadOnly Property IsLoggedIn As Boolean
        Get
            Return mstrShortcut <> ""
        End Get
    End Property

    ''' <summary>
    ''' A shortcut as a folder name: characters that no file name may hold become "_".
    ''' </summary>
    Private Shared Function FileNameOf(ByVal vstrShortcut As String) As String
        Dim strName As String = vstrShortcut
        For Each chr As Char In IO.Path.GetInvalidFileNameChars()
            strName = strName.Replace(chr, "_"c)
        Next
        Return strName
    End Function

    Private Sub CalcPaths()
        Dim strUser As String = PathUser
        mstrPathTrain = IO.Path.Combine(strUser, "Training") & IO.Path.DirectorySeparatorChar
        mstrPathTxt = IO.Path.Combine(strUser, "Texte") & IO.Path.DirectorySeparatorChar
        mstrPathDataTmp = IO.Path.Combine(strUser, "Temp") & IO.Path.DirectorySeparatorChar
    End Sub

    ''' <summary>
    ''' Every user that has a folder, as "Shortcut" (the name is in the folder's User.ini).
    ''' </summary>
    Friend Shared Function UserShortcuts() As List(Of String)
        Dim lst As New List(Of String)
        Try
            Dim strDir As String = IO.Path.Combine(mstrPathRoot, "Benutzer")
            If IO.Directory.Exists(strDir) Then
                For Each strSub As String In IO.Directory.GetDirectories(strDir)
                    If IO.File.Exists(IO.Path.Combine(strSub, mstrFILE)) Then lst.Add(IO.Path.GetFileName(strSub))
                Next
            End If
            lst.Sort(StringComparer.CurrentCultureIgnoreCase)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, mstrPathRoot, "")
        End Try
        Return lst
    End Function

    ''' <summary>
    ''' Logs the user in: creates the folders, reads the user's data and the options saved with
    ''' the user (gOptionsOpt, gWinOpt), and counts the login. An unknown shortcut makes a new user.
    ''' </summary>
    Friend Function Login(ByVal vstrName As String, ByVal vstrShortcut As String) As Boolean
        If Trim(vstrShortcut) = "" Then Return False
        Try
            Shortcut = vstrShortcut
            mstrName = vstrName
            mintSession = 0
            mintEditVoc = 0
            mintEditPoints = 0
            CalcPaths()
            Dim strPathFile As String = IO.Path.Combine(PathUser, mstrFILE)
            If IO.File.Exists(strPathFile) Then
                clsSettingsFile.Load(Me, strPathFile)
                ' The file may come from another folder: the folders and shortcut are those of now.
                Shortcut = vstrShortcut
                CalcPaths()
                If Trim(vstrName) <> "" Then mstrName = vstrName
            End If
            If mstrName = "" Then mstrName = mstrShortcut
            CreateDirTree(mstrPathTrain, False)
            CreateDirTree(mstrPathTxt, False)
            CreateDirTree(mstrPathDataTmp, False)
            mintSessionAtLogin = mintSession
            mdtmLastLogin = Now
            If gOptionsOpt IsNot Nothing Then gOptionsOpt.LoadVT3(clsFile.menuLocation.Personal, Me)
            If gWinOpt IsNot Nothing Then gWinOpt.LoadVT3(Me)
            If gLearnSystems IsNot Nothing Then gLearnSystems.LoadVT3(clsFile.menuLocation.Personal, Me)
            Return Save()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, PathUser, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the user's data and the options saved with the user. Nothing is saved while nobody
    ''' is logged in.
    ''' </summary>
    Friend Function Save() As Boolean
        If Not IsLoggedIn Then Return False
        Dim blnOk As Boolean = clsSettingsFile.Save(Me, IO.Path.Combine(PathUser, mstrFILE))
        If gOptionsOpt IsNot Nothing Then blnOk = gOptionsOpt.SaveVT3(clsFile.menuLocation.Personal, Me) And blnOk
        If gWinOpt IsNot Nothing Then blnOk = gWinOpt.SaveVT3(Me) And blnOk
        Return blnOk
    End Function
End Class
