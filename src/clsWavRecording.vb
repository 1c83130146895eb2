''' <summary>
''' Records from the microphone into a PCM WAV file: the header is written at the start and its
''' sizes are set when the recording stops.
''' </summary>
Friend Class clsWavRecording
    Implements IDisposable

    ''' <summary>What the timer does while recording besides storing the samples.</summary>
    Friend Enum menuTimerAction
        None = 0
    End Enum

    ''' <summary>When the recording stops by itself (besides the maximum length).</summary>
    Friend Enum menuAutoStopAction
        None = 0
    End Enum

    ''' <summary>What happens at the maximum length (None: further samples are dropped).</summary>
    Friend Enum menuOverflowAction
        None = 0
    End Enum

    Private Const mintHEADER_LEN As Integer = 44

    Private ReadOnly mstrPathFile As String
    Private ReadOnly mprgLevel As ProgressBar
    Private ReadOnly mFormat As AudioDevice.WaveFormat

    Private mSoundIn As AudioDevice.SoundIn
    Private mfst As IO.FileStream
    Private mlngDataLen As Long
    Private mlngDataMax As Long
    Private WithEvents mtmrStore As Timer

    ''' <summary>
    ''' A recording into vstrPathFile; vprgLevel (may be Nothing) shows the level of the sound.
    ''' The timer, auto stop and overflow actions have only None (nothing beside storing the
    ''' samples; at the maximum length further samples are dropped).
    ''' </summary>
    Friend Sub New(ByVal vstrPathFile As String, ByVal vprgLevel As ProgressBar, ByVal vintSampleRate As Integer, ByVal vintBitsPerSample As Integer, ByVal vintChannels As Integer, _
                   ByVal veintTimerAction As menuTimerAction, ByVal veintAutoStopAction As menuAutoStopAction, ByVal veintOverflowAction As menuOverflowAction)
        mstrPathFile = vstrPathFile
        mprgLevel = vprgLevel
        mFormat = New AudioDevice.WaveFormat(vintSampleRate, vintBitsPerSample, vintChannels)
    End Sub

    Friend ReadOnly Property IsRecording As Boolean
        Get
            Return mfst IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Starts recording from the device vstrDevice ("": the standard one), at most
    ''' vdblMaxLen_s seconds (negative: no limit). A running recording is stopped first.
    ''' </summary>
    Friend Sub StartRecording(ByVal vstrDevice As String, ByVal vdblMaxLen_s As Double)
        DoNothingWith(vstrDevice)
        If IsRecording Then StopRecording()
        CreateDirTree(mstrPathFile, True)
        mfst = New IO.FileStream(mstrPathFile, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        mlngDataLen = 0
        mlngDataMax = IIf(vdblMaxLen_s < 0, Long.MaxValue, CLng(vdblMaxLen_s * mFormat.SampleRate) * mFormat.BlockAlign)
        WriteHeader()
        mSoundIn = New AudioDevice.SoundIn(mFormat)
        mSoundIn.Start()
        If mtmrStore Is Nothing Then mtmrStore = New Timer With {.Interval = 100}
        mtmrStore.Start()
    End Sub

    ''' <summary>Stops and completes the WAV file (nothing happens when it does not record).</summary>
    Friend Sub StopRecording()
        If Not IsRecording Then Exit Sub
        mtmrStore.Stop()
        Store(mSoundIn.Stop())
        WriteHeader()
        mfst.Dispose()
        mfst = Nothing
        mSoundIn = Nothing
        If mprgLevel IsNot Nothing Then mprgLevel.Value = mprgLevel.Minimum
    End Sub

    Private Sub mtmrStore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mtmrStore.Tick
        If Not IsRecording Then Exit Sub
        Try
            Store(mSoundIn.Read())
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, mstrPathFile, "")
            StopRecording()
        End Try
    End Sub

    ''' <summary>Appends the samples (up to the maximum length) and shows their level.</summary>
    Private Sub Store(ByVal vabyt() As Byte)
        Dim lngN As Long = MinDataLen(vabyt.Length, mlngDataMax - mlngDataLen)
        If lngN > 0 Then
            mfst.Seek(mintHEADER_LEN + mlngDataLen, IO.SeekOrigin.Begin)
            mfst.Write(vabyt, 0, CInt(lngN))
            mlngDataLen += lngN
        End If
        If mprgLevel IsNot Nothing Then
            mprgLevel.Value = mprgLevel.Minimum + CInt((mprgLevel.Maximum - mprgLevel.Minimum) * PeakLevel(vabyt))
        End If
    End Sub

    Private Function MinDataLen(ByVal vlng1 As Long, ByVal vlng2 As Long) As Long
        Dim lng As Long = Math.Max(Math.Min(vlng1, vlng2), 0)
        ' Whole sample frames only.
        Return lng - lng Mod mFormat.BlockAlign
    End Function

    ''' <summary>The highest level of the samples, 0 (silence) to 1.</summary>
    Private Function PeakLevel(ByVal vabyt() As Byte) As Double
        Dim intPeak As Integer = 0
        Dim intI As Integer
        Select Case mFormat.BitsPerSample
            Case 8
                For intI = 0 To vabyt.Length - 1
                    intPeak = Math.Max(intPeak, Math.Abs(CInt(vabyt(intI)) - 128))
                Next
                Return intPeak / 128
            Case 16
                For intI = 0 To vabyt.Length - 2 Step 2
                    intPeak = Math.Max(intPeak, Math.Abs(CInt(BitConverter.ToInt16(vabyt, intI))))
                Next
                Return Math.Min(intPeak / 32768, 1)
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>The 44 bytes of the RIFF header with the sizes recorded so far.</summary>
    Private Sub WriteHeader()
        Dim bwr As New IO.BinaryWriter(mfst)
        mfst.Seek(0, IO.SeekOrigin.Begin)
        bwr.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
        bwr.Write(CUInt(36 + mlngDataLen))
        bwr.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        bwr.Write(16UI)
        bwr.Write(CShort(1))
        bwr.Write(CShort(mFormat.Channels))
        bwr.Write(mFormat.SampleRate)
        bwr.Write(mFormat.BytesPerSecond)
        bwr.Write(CShort(mFormat.BlockAlign))
        bwr.Write(CShort(mFormat.BitsPerSample))
        bwr.Write(Text.Encoding.ASCII.GetBytes("data"))
        bwr.Write(CUInt(mlngDataLen))
        bwr.Flush()
    End Sub

    ''' <summary>Stops a running recording and frees the timer.</summary>
    Friend Sub Dispose() Implements IDisposable.Dispose
        Try
            StopRecording()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, mstrPathFile, "")
        End Try
        If mtmrStore IsNot Nothing Then
            mtmrStore.Dispose()
            mtmrStore = Nothing
        End If
    End Sub

End Class
