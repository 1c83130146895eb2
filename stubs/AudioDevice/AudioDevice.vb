' STAND-IN FOR THE SOUND DEVICE (sound output and microphone).
' The program's media classes (clsAudio, clsWavRecording) play and record through this
' assembly. It makes no sound and hears nothing: playing a file reads and checks it (a PCM WAV
' file: RIFF/WAVE header, "fmt " and "data" chunks) and takes its length in time; recording
' delivers silence at the chosen rate for as long as it runs.

Imports System.IO

''' <summary>The format of PCM samples.</summary>
Public Class WaveFormat
    Public ReadOnly SampleRate As Integer
    Public ReadOnly BitsPerSample As Integer
    Public ReadOnly Channels As Integer

    Public Sub New(ByVal vintSampleRate As Integer, ByVal vintBitsPerSample As Integer, ByVal vintChannels As Integer)
        If vintSampleRate <= 0 Or vintChannels <= 0 Or (vintBitsPerSample <> 8 And vintBitsPerSample <> 16 And vintBitsPerSample <> 24 And vintBitsPerSample <> 32) Then
            Throw New ArgumentException("Unsupported wave format")
        End If
        SampleRate = vintSampleRate
        BitsPerSample = vintBitsPerSample
        Channels = vintChannels
    End Sub

    Public ReadOnly Property BlockAlign As Integer
        Get
            Return Channels * BitsPerSample \ 8
        End Get
    End Property

    Public ReadOnly Property BytesPerSecond As Integer
        Get
            Return SampleRate * BlockAlign
        End Get
    End Property
End Class

''' <summary>The sound output: plays one file at a time.</summary>
Public Class SoundOut

    Private Shared ReadOnly mobjLock As New Object
    Private Shared mdtmStart As DateTime
    Private Shared mtspLength As TimeSpan = TimeSpan.Zero
    Private Shared mstrFile As String = ""
    Private Shared mblnPlaying As Boolean

    ''' <summary>
    ''' Reads and checks the WAV file and starts it; returns its length in time (from vtspFrom to
    ''' vtspTo when given, i.e. not Nothing). Throws InvalidDataException for a file that is no
    ''' PCM WAV file.
    ''' </summary>
    Public Shared Function Play(ByVal vstrPathFile As String, Optional ByVal vtspFrom As TimeSpan? = Nothing, Optional ByVal vtspTo As TimeSpan? = Nothing) As TimeSpan
        Dim tspLength As TimeSpan = ReadWaveLength(vstrPathFile)
        Dim tspFrom As TimeSpan = If(vtspFrom.HasValue, vtspFrom.Value, TimeSpan.Zero)
        Dim tspTo As TimeSpan = If(vtspTo.HasValue, vtspTo.Value, tspLength)
        If tspFrom < TimeSpan.Zero Then tspFrom = TimeSpan.Zero
        If tspTo > tspLength Then tspTo = tspLength
        If tspTo < tspFrom Then tspTo = tspFrom
        SyncLock mobjLock
            mstrFile = vstrPathFile
            mtspLength = tspTo - tspFrom
            mdtmStart = DateTime.UtcNow
            mblnPlaying = True
        End SyncLock
        Return tspTo - tspFrom
    End Function

    ''' <summary>True while a file plays (until its length in time has passed or it is stopped).</summary>
    Public Shared ReadOnly Property IsPlaying As Boolean
        Get
            SyncLock mobjLock
                If mblnPlaying AndAlso DateTime.UtcNow - mdtmStart >= mtspLength Then mblnPlaying = False
                Return mblnPlaying
            End SyncLock
        End Get
    End Property

    ''' <summary>The file that plays or played last.</summary>
    Public Shared ReadOnly Property CurrentFile As String
        Get
            Return mstrFile
        End Get
    End Property

    Public Shared Sub StopPlaying()
        SyncLock mobjLock
            mblnPlaying = False
        End SyncLock
    End Sub

    ''' <summary>The system's warning sound (a short tone of no file).</summary>
    Public Shared Sub Beep()
        SyncLock mobjLock
            mstrFile = ""
            mtspLength = TimeSpan.FromMilliseconds(200)
            mdtmStart = DateTime.UtcNow
            mblnPlaying = True
        End SyncLock
    End Sub

    ''' <summary>The length in time of a PCM WAV file; InvalidDataException if it is none.</summary>
    Public Shared Function ReadWaveLength(ByVal vstrPathFile As String) As TimeSpan
        Dim fmt As WaveFormat = Nothing
        Dim lngData As Long = -1
        Using fst As New FileStream(vstrPathFile, FileMode.Open, FileAccess.Read, FileShare.Read)
            Using brd As New BinaryReader(fst)
                If fst.Length < 12 Then Throw New InvalidDataException("No WAV file: " & vstrPathFile)
                If New String(brd.ReadChars(4)) <> "RIFF" Then Throw New InvalidDataException("No RIFF header: " & vstrPathFile)
                brd.ReadInt32()
                If New String(brd.ReadChars(4)) <> "WAVE" Then Throw New InvalidDataException("No WAVE format: " & vstrPathFile)
                Do While fst.Position + 8 <= fst.Length
                    Dim strId As String = New String(brd.ReadChars(4))
                    Dim lngSize As Long = brd.ReadUInt32()
                    Dim lngNext As Long = fst.Position + lngSize + (lngSize And 1)
                    Select Case strId
                        Case "fmt "
                            If lngSize < 16 Then Throw New InvalidDataException("Bad fmt chunk: " & vstrPathFile)
                            Dim intTag As Integer = brd.ReadInt16()
                            Dim intChannels As Integer = brd.ReadInt16()
                            Dim intRate As Integer = brd.ReadInt32()
                            brd.ReadInt32()
                            brd.ReadInt16()
                            Dim intBits As Integer = brd.ReadInt16()
                            If intTag <> 1 Then Throw New InvalidDataException("No PCM data: " & vstrPathFile)
                            fmt = New WaveFormat(intRate, intBits, intChannels)
                        Case "data"
                            If fmt Is Nothing Then Throw New InvalidDataException("data before fmt: " & vstrPathFile)
                            lngData = Math.Min(lngSize, fst.Length - fst.Position)
                            Exit Do
                    End Select
                    fst.Position = lngNext
                Loop
            End Using
        End Using
        If fmt Is Nothing Or lngData < 0 Then Throw New InvalidDataException("No fmt or data chunk: " & vstrPathFile)
        Return TimeSpan.FromSeconds(lngData / fmt.BytesPerSecond)
    End Function

End Class

''' <summary>The microphone: delivers the samples recorded since the last read (silence).</summary>
Public Class SoundIn

    Private ReadOnly mFormat As WaveFormat
    Private mdtmLastRead As DateTime
    Private mdblPending As Double
    Private mblnRecording As Boolean

    Public Sub New(ByVal vFormat As WaveFormat)
        mFormat = vFormat
    End Sub

    Public ReadOnly Property Format As WaveFormat
        Get
            Return mFormat
        End Get
    End Property

    Public ReadOnly Property IsRecording As Boolean
        Get
            Return mblnRecording
        End Get
    End Property

    Public Sub Start()
        mdtmLastRead = DateTime.UtcNow
        mdblPending = 0
        mblnRecording = True
    End Sub

    ''' <summary>The whole sample frames recorded since the last read, as PCM bytes.</summary>
    Public Function Read() As Byte()
        If Not mblnRecording Then Return New Byte() {}
        Dim dtmNow As DateTime = DateTime.UtcNow
        mdblPending += (dtmNow - mdtmLastRead).TotalSeconds * mFormat.SampleRate
        mdtmLastRead = dtmNow
        Dim lngFrames As Long = CLng(Math.Floor(mdblPending))
        mdblPending -= lngFrames
        Dim abyt(CInt(lngFrames * mFormat.BlockAlign) - 1) As Byte
        ' Silence: 8 bit samples are unsigned (middle 128), the others signed (0).
        If mFormat.BitsPerSample = 8 Then
            For i As Integer = 0 To abyt.Length - 1
                abyt(i) = 128
            Next
        End If
        Return abyt
    End Function

    ''' <summary>Stops; returns the samples not read yet.</summary>
    Public Function [Stop]() As Byte()
        Dim abyt() As Byte = Read()
        mblnRecording = False
        Return abyt
    End Function

End Class
