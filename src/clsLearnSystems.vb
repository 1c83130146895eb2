''' <summary>
''' The learning systems to choose from (gLearnSystems), 1-based. The adapted delays are kept in
''' the user's folder.
''' </summary>
Friend Class clsLearnSystems

    Private Const mstrFILE As String = "LearnSys.vt3"

    Private mSysArr() As clsSys

    Friend Sub New()
        Dim intI As Integer
        ' Three systems, with 5, 3 and 7 boxes, become entries 1 to 3; ReDim to the length gives
        ' slots 0 to 3, and slot 0 stays empty.
        Dim intNBox() As Integer = {5, 3, 7}
        ReDim mSysArr(intNBox.Length)
        For intI = 1 To intNBox.Length
            mSysArr(intI) = New clsSys
            mSysArr(intI).Create(Tx("~1 Fächer", CultStr(intNBox(intI - 1))), intNBox(intI - 1))
        Next intI
    End Sub

    Friend ReadOnly Property Count() As Integer
        Get
            ' Count is the upper bound because slot 0 is never filled, so three systems give 3.
            Return UBound(mSysArr)
        End Get
    End Property

    Friend ReadOnly Property mSys(ByVal vintIndex As Integer) As clsSys
        Get
            ' The index runs from 1 to Count; index 0 gives Nothing.
            Return mSysArr(vintIndex)
        End Get
    End Property

    Private Shared Function PathFileOf(ByVal veintLocation As clsFile.menuLocation, ByVal vUser As clsUser) As String
        Return IO.Path.Combine(vUser.PathUser, mstrFILE)
    End Function

    Friend Function SaveVT3(ByVal veintLocation As clsFile.menuLocation, ByVal vUser As clsUser) As Boolean
        Dim intI As Integer
        Try
            ' The user folder may not exist yet, and File.Create would fail without it.
            IO.Directory.CreateDirectory(vUser.PathUser)
            Using bwr As New IO.BinaryWriter(IO.File.Create(PathFileOf(veintLocation, vUser)))
                ' The count goes first, so LoadVT3 knows how many systems to read back in the same
                ' order.
                bwr.Write(Count)
                For intI = 1 To Count
                    mSysArr(intI).SaveVT3(bwr)
                Next intI
            End Using
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the systems saved by SaveVT3; without a file the defaults stay.
    ''' </summary>
    Friend Function LoadVT3(ByVal veintLocation As clsFile.menuLocation, ByVal vUser As clsUser) As Boolean
        Dim intI As Integer
        Dim intN As Integer
        Dim strPathFile As String = PathFileOf(veintLocation, vUser)
        ' Without a saved file, the systems built by the constructor stay.
        If Not IO.File.Exists(strPathFile) Then Return False
        Try
            Using brd As New IO.BinaryReader(IO.File.OpenRead(strPathFile))
                intN = brd.ReadInt32
                ' The array is rebuilt to the saved count before reading, and a stored count of 0
                ' leaves Count at 0.
                ReDim mSysArr(intN)
                For intI = 1 To intN
                    mSysArr(intI) = New clsSys
                    mSysArr(intI).LoadVT3(brd)
                Next intI
            End Using
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc)
            Return False
        End Try
    End Function

End Class
