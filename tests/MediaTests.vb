Imports System.IO

''' <summary>
''' Media of entries: a sound reference found in the media folder of the vocabulary file and
''' played through the sound device (the stand-in), a missing file, the user's recording and the
''' editor's media dialog.
''' </summary>
Public Class MediaTests
    Implements IDisposable

    Private ReadOnly mstrDir As String
    Private ReadOnly mstrFile As String

    Public Sub New()
        ' A separate temporary folder per test, holding the file Test.vt3.
        mstrDir = Path.Combine(Path.GetTempPath(), "MediaTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mstrDir)
        mstrFile = Path.Combine(mstrDir, "Test.vt3")
        CreateGlobals()
        gVF.Clear()
        ' Entry 1 names a sound that will exist, entry 2 one that never does, and entry 3 has no
        ' media.
        AddRow(1, "Haus", "haus.wav")
        AddRow(2, "Maus", "fehlt.wav")
        AddRow(3, "Baum", "")
        ' Saving and loading again makes the entries come back through the file; Load must report
        ' no error.
        Assert.True(gVF.Save(mstrFile))
        Assert.Equal(genuVFOpenError.None, gVF.Load(mstrFile))
        ' Only haus.wav is created in the Media folder beside the file, half a second long.
        Directory.CreateDirectory(Path.Combine(mstrDir, "Media"))
        MakeWav(Path.Combine(mstrDir, "Media", "haus.wav"), 0.5)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Audio is stopped before the folder is deleted; a failed delete is ignored.
        clsMedia.StopAudio()
        Try
            Directory.Delete(mstrDir, True)
        Catch exc As Exception
        End Try
    End Sub

    Private Shared Sub AddRow(ByVal vintNr As Integer, ByVal vstrWord As String, ByVal vstrSound As String)
        Dim drow As DataRow = gVF.mdtabVoc.NewRow()
        ' An empty sound name gives an empty media tag.
        Dim strMed As String = IIf(vstrSound = "", "", "[med][aud]" & vstrSound & "[/aud][/med]")
        drow("Nr") = vintNr
        ' The media tag sits inside the line, right after the word.
        drow("L1") = vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]" & vstrWord & strMed & "[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
        drow("L2") = vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin]x[/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
        drow("DateCreated") = Date.Today
        drow("DateChanged") = Date.Today
        gVF.mdtabVoc.Rows.Add(drow)
    End Sub

    ''' <summary>A PCM WAV file of silence (8 kHz, 16 bit, mono) of the length.</summary>
    Private Shared Sub MakeWav(ByVal vstrPathFile As String, ByVal vdblSeconds As Double)
        ' 0.5 s at 8000 samples per second is 4000 samples of 2 bytes, that is 8000 data bytes.
        Dim intData As Integer = CInt(vdblSeconds * 8000) * 2
        Using bwr As New BinaryWriter(File.Create(vstrPathFile))
            bwr.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            ' The RIFF size counts what follows it: the 36 header bytes plus the data.
            bwr.Write(36 + intData)
            bwr.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' A 16-byte format chunk: format 1 (PCM) and one channel.
            bwr.Write(16)
            bwr.Write(CShort(1))
            bwr.Write(CShort(1))
            bwr.Write(8000)
            ' Byte rate 8000 * 2 and block size 2 bytes for one 16-bit channel.
            bwr.Write(16000)
            bwr.Write(CShort(2))
            bwr.Write(CShort(16))
            bwr.Write(Text.Encoding.ASCII.GetBytes("data"))
            bwr.Write(intData)
            ' Zero bytes are silence.
            bwr.Write(New Byte(intData - 1) {})
        End Using
    End Sub

    ''' <summary>As the editor's media button hands over an entry's part 1 to the media dialog.</summary>
    Private Shared Sub HandOverEntry(ByVal vintNr As Integer)
        ' A selection of one entry, at index 1, part 1, audio type, with no media signature.
        gNotify.Media_mSelection = New clsSelection
        gNotify.Media_mSelection.Add(vintNr)
        gNotify.Media_mintISelection = 1
        gNotify.Media_mintPart = 1
        gNotify.Media_mVMedsSignature = Nothing
        gNotify.Media_meintMedType = genuMT.Aud
    End Sub

    Private Shared Function MedsOfEntry(ByVal vintNr As Integer) As clsVMeds
        ' Rows.Find looks up the row by its primary key Nr; the media of the entry's first line
        ' are returned.
        Dim objEntry As New clsVEntry(1, CStr(gVF.mdtabVoc.Rows.Find(vintNr)("L1")), True, True, True, True, gVF, 0, False, "")
        Return objEntry.mVLin(0).mVMeds
    End Function

    <Fact>
    Public Sub EntrySound_FoundInMediaFolder_PlaysThroughDevice()
        Dim strWav As String = Path.Combine(mstrDir, "Media", "haus.wav")
        ' The sound name is looked up in the Media folder and found there as a full path.
        Assert.Equal(strWav, clsMedia.FindMediaFile(gVF, 1, genuMT.Aud, "haus.wav"))
        Assert.True(clsMedia.PlayCall(gVF, Nothing, 1, genuCT.Irrelevant, genuMTView.Aud, MedsOfEntry(1), True, False, False))
        Assert.True(clsAudio.IsPlaying)
        Assert.Equal(strWav, AudioDevice.SoundOut.CurrentFile)
        clsMedia.StopAudio()
        Assert.False(clsAudio.IsPlaying)
    End Sub

    <Fact>
    Public Sub MissingOrBrokenFile_NothingPlays()
        ' Audio is stopped first, so IsPlaying below reflects only this test.
        clsMedia.StopAudio()
        Assert.Equal("", clsMedia.FindMediaFile(gVF, 1, genuMT.Aud, "fehlt.wav"))
        Assert.False(clsMedia.PlayCall(gVF, Nothing, 1, genuCT.Irrelevant, genuMTView.Aud, MedsOfEntry(2), False, False, False))
        ' A line without media plays nothing either.
        Assert.False(clsMedia.PlayCall(gVF, Nothing, 1, genuCT.Irrelevant, genuMTView.Unknown, MedsOfEntry(3), False, False, False))
        ' A file that is no WAV file is refused by the device.
        Dim strBad As String = Path.Combine(mstrDir, "Media", "kaputt.wav")
        File.WriteAllText(strBad, "kein Ton")
        ' PlayFile refuses a file with text content instead of WAV data.
        Assert.False(clsMedia.PlayFile(strBad, False, -1, -1))
        Assert.False(clsAudio.IsPlaying)
    End Sub

    <Fact>
    Public Sub Recording_WritesWavThatPlaysBack()
        Dim strRec As String = Path.Combine(mstrDir, "Tmp", "RecUnit.tmp")
        Using objRec As New clsWavRecording(strRec, Nothing, 8000, 16, 1, clsWavRecording.menuTimerAction.None, clsWavRecording.menuAutoStopAction.None, clsWavRecording.menuOverflowAction.None)
            objRec.StartRecording("", -1)
            ' A recording of about 300 ms must come out between 0.25 and 3 seconds long.
            Threading.Thread.Sleep(300)
            objRec.StopRecording()
        End Using
        Dim tspLen As TimeSpan = AudioDevice.SoundOut.ReadWaveLength(strRec)
        Assert.InRange(tspLen.TotalSeconds, 0.25, 3.0)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' PlayFile with True returns only after playing, so the elapsed time reaches the length,
        ' with 0.05 s of slack.
        Assert.True(clsMedia.PlayFile(strRec, True, -1, -1))
        Assert.True(sw.Elapsed.TotalSeconds >= tspLen.TotalSeconds - 0.05)
        ' With a maximum length the rest is dropped.
        Using objRec As New clsWavRecording(strRec, Nothing, 8000, 16, 1, clsWavRecording.menuTimerAction.None, clsWavRecording.menuAutoStopAction.None, clsWavRecording.menuOverflowAction.None)
            ' A maximum of 0.1 s cuts the recording to 0.1 s, exact to three decimals.
            objRec.StartRecording("", 0.1)
            Threading.Thread.Sleep(300)
            objRec.StopRecording()
        End Using
        Assert.Equal(0.1, AudioDevice.SoundOut.ReadWaveLength(strRec).TotalSeconds, 3)
    End Sub

    <Fact>
    Public Sub MediaDialog_GivesEntrySoundAndPicture()
        Dim strOwnWav As String = Path.Combine(mstrDir, "ton.wav")
        Dim strOwnPng As String = Path.Combine(mstrDir, "bild.png")
        MakeWav(strOwnWav, 0.2)
        Using bmp As New Bitmap(4, 3)
            bmp.Save(strOwnPng, Imaging.ImageFormat.Png)
        End Using
        ' Entry 3 starts without media.
        HandOverEntry(3)
        Using frm As New frmMedia
            Assert.True(frm.LoadEntry())
            ' AddFile returns the file name as stored in the entry.
            Assert.Equal("ton.wav", frm.AddFile(strOwnWav))
            ' After switching the type to picture, the next file is added as a picture.
            frm.cboMedType.SelectedIndex = genuMT.Pic
            Assert.Equal("bild.png", frm.AddFile(strOwnPng))
            ' Saving writes both media into entry 3, copies ton.wav into the Media folder and
            ' records 3 as the last edited entry.
            frm.SaveEntry()
        End Using
        Assert.Equal(3, gVFUserOpt.mintEditLastVocId)
        Dim objMeds As clsVMeds = MedsOfEntry(3)
        Assert.Equal("ton.wav", objMeds.mType(genuMT.Aud).mElem(0).mstrText)
        Assert.Equal("bild.png", objMeds.mType(genuMT.Pic).mElem(0).mstrText)
        Assert.True(File.Exists(Path.Combine(mstrDir, "Media", "ton.wav")))
        ' The sound plays, the picture shows in the media window.
        Assert.True(clsMedia.PlayCall(gVF, Nothing, 1, genuCT.Irrelevant, genuMTView.Aud, objMeds, True, False, False))
        Assert.EndsWith("ton.wav", AudioDevice.SoundOut.CurrentFile)
        ' The picture is shown in the media window at its size of 4 x 3.
        Assert.True(clsMedia.PlayCall(gVF, Nothing, 1, genuCT.Irrelevant, genuMTView.Pic, objMeds, True, False, False))
        Dim frmShow As frmMedShow = Global.Vokabeltrainer.My.MyProject.Forms.frmMedShow
        Assert.Equal(New Size(4, 3), frmShow.imgBitmap.Image.Size)
        ' Hiding the window also clears its image.
        frmShow.HideForm()
        Assert.Null(frmShow.imgBitmap.Image)
    End Sub

    <Fact>
    Public Sub MediaDialog_ShownAsDialog_ListsTheEntrysMedia()
        HandOverEntry(1)
        Dim intN As Integer = -1
        Using frm As New frmMedia
            ' After 200 ms the timer reads the media list and cancels the dialog, which ends the
            ' modal ShowModal call.
            Dim tmr As New Timer With {.Interval = 200}
            AddHandler tmr.Tick, Sub()
                                     tmr.Stop()
                                     intN = frm.lstMed.Items.Count
                                     frm.cmdCancel.PerformClick()
                                 End Sub
            tmr.Start()
            ' Shown as the frame shows a dialog: without a window manager it gets no Activated of its own.
            ShowModal(frm, Nothing)
        End Using
        ' Entry 1 has one sound, haus.wav, so the list holds one item.
        Assert.Equal(1, intN)
    End Sub

End Class
