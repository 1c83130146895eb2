''' <summary>
''' The vocabulary files the main window offers: the user's recent files (newest first, kept in
''' a text file in the user folder) and the files of the sample folder beside the program.
''' </summary>
Friend Class clsFileDir

    Friend Const mstrVF_SUFFIX As String = clsAct.mstrSUFFIX_VF
    Private Const mintRECENT_MAX As Integer = 8
    Private Const mstrRECENT_FILE As String = "Zuletzt.txt"

    Private mstrRecent As New List(Of String)
    Private mstrPathFiles As New List(Of String)

    ''' <summary>
    ''' The folder of the sample files.
    ''' </summary>
    Friend Shared Function SamplePath() As String
        Return IO.Path.Combine(Application.StartupPath, "Samples")
    End Function

    Private Shared Function RecentListFile() As String
        Return IO.Path.Combine(clsUser.mstrPathRoot, mstrRECENT_FILE)
    End Function

    ''' <summary>
    ''' Reads the recent list and the sample folder again.
    ''' </summary>
    Friend Sub Refresh()
        mstrRecent.Clear()
        mstrPathFiles.Clear()
        Try
            If IO.File.Exists(RecentListFile()) Then
                For Each strLine As String In IO.File.ReadAllLines(RecentListFile(), Text.Encoding.UTF8)
                    If strLine.Trim() <> "" AndAlso Not mstrRecent.Contains(strLine.Trim()) Then mstrRecent.Add(strLine.Trim())
                Next strLine
            End If
            mstrPathFiles.AddRange(mstrRecent)
            If IO.Directory.Exists(SamplePath()) Then
                For Each strFile As String In IO.Directory.GetFiles(SamplePath(), "*" & mstrVF_SUFFIX)
                    If Not ContainsPath(mstrPathFiles, strFile) Then mstrPathFiles.Add(strFile)
                Next strFile
            End If
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", "")
        End Try
    End Sub

    Private Shared Function ContainsPath(ByVal vList As List(Of String), ByVal vstrPathFile As String) As Boolean
        For Each strP As String In vList
            If String.Compare(IO.Path.GetFullPath(strP), IO.Path.GetFullPath(vstrPathFile), StringComparison.OrdinalIgnoreCase) = 0 Then Return True
        Next strP
        Return False
    End Function

    ''' <summary>
    ''' Recent files first, then the samples.
    ''' </summary>
    Friend ReadOnly Property PathFiles() As List(Of String)
        Get
            Return mstrPathFiles
        End Get
    End Property

    Friend ReadOnly Property RecentCount() As Integer
        Get
            Return mstrRecent.Count
        End Get
    End Property

    ''' <summary>
    ''' The recent file of the index (0 the newest); "" outside the list.
    ''' </summary>
    Friend Function RecentPathFile(ByVal vintIndex As Integer) As String
        If vintIndex < 0 Or vintIndex >= mstrRecent.Count Then Return ""
        Return mstrRecent(vintIndex)
    End Function

    Friend Sub AddRecent(ByVal vstrPathFile As String)
        Dim strFull As String = IO.Path.GetFullPath(vstrPathFile)
        RemoveFromList(strFull)
        mstrRecent.Insert(0, strFull)
        Do While mstrRecent.Count > mintRECENT_MAX
            mstrRecent.RemoveAt(mstrRecent.Count - 1)
        Loop
        SaveRecent()
    End Sub

    Friend Sub RemoveRecent(ByVal vstrPathFile As String)
        RemoveFromList(vstrPathFile)
        SaveRecent()
    End Sub

    Private Sub RemoveFromList(ByVal vstrPathFile As String)
        For intI As Integer = mstrRecent.Count - 1 To 0 Step -1
            If String.Compare(IO.Path.GetFullPath(mstrRecent(intI)), IO.Path.GetFullPath(vstrPathFile), StringComparison.OrdinalIgnoreCase) = 0 Then mstrRecent.RemoveAt(intI)
        Next intI
    End Sub

    Private Sub SaveRecent()
        Try
            IO.Directory.CreateDirectory(clsUser.mstrPathRoot)
            IO.File.WriteAllLines(RecentListFile(), mstrRecent.ToArray(), Text.Encoding.UTF8)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, RecentListFile(), "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills a list with the names of the vocabulary files (without the open one when
    ''' vblnWithOpenFile is False); the items are the file names, their paths are found with
    ''' PathFileOfName.
    ''' </summary>
    Friend Sub FilesToLst(ByVal vlst As ListBox, ByVal vAct As clsAct, ByVal veintFileType As clsFileDirEntry.menuFileType, ByVal vblnWithOpenFile As Boolean)
        Refresh()
        vlst.Items.Clear()
        For Each strPathFile As String In mstrPathFiles
            If Not vblnWithOpenFile AndAlso vAct.PathFile <> "" AndAlso String.Compare(IO.Path.GetFullPath(strPathFile), IO.Path.GetFullPath(vAct.PathFile), StringComparison.OrdinalIgnoreCase) = 0 Then Continue For
            vlst.Items.Add(IO.Path.GetFileName(strPathFile))
        Next strPathFile
    End Sub

    ''' <summary>
    ''' The path of a file name of the list; "" if it is not in it.
    ''' </summary>
    Friend Function PathFileOfName(ByVal vstrFileName As String) As String
        For Each strPathFile As String In mstrPathFiles
            If String.Compare(IO.Path.GetFileName(strPathFile), vstrFileName, StringComparison.OrdinalIgnoreCase) = 0 Then Return strPathFile
        Next strPathFile
        Return ""
    End Function

End Class
