''' <summary>
''' The media of one line of an entry (from the editor's media buttons): files are added (copied
''' into the media folder of the vocabulary file), recorded, played and removed. The entry is
''' given by gNotify (Media_mSelection, Media_mintISelection, Media_mintPart,
''' Media_mVMedsSignature, Media_meintMedType); OK writes it back to the vocabulary file.
''' </summary>
Friend Class frmMedia

    ''' <summary>
    ''' Set on the first activation so that LoadEntry runs once per showing; it is handed to
    ''' FormHide when the dialog closes.
    ''' </summary>
    Private mblnActivated As Boolean
    ''' <summary>
    ''' The key of the row in gVF.mdtabVoc; stays 0 when gNotify gives no selection.
    ''' </summary>
    Private mintVocID As Integer
    ''' <summary>
    ''' Bounded to 1 or 2: it picks the entry column mstrCOL_STR_ENT(mintPart) and is passed to the
    ''' media store and player.
    ''' </summary>
    Private mintPart As Integer
    Private mdrow As DataRow
    Private mVEntry As clsVEntry
    Private mVLin As clsVLin
    ''' <summary>
    ''' Set by AddRef and cmdRemove_Click, cleared by LoadEntry and SaveEntry; SaveEntry writes the
    ''' row only while it is set.
    ''' </summary>
    Private mblnChanged As Boolean
    Private mWavRecording As clsWavRecording
    ''' <summary>
    ''' The temporary WAV of the running recording, which StopRecording adds to the line and then
    ''' deletes.
    ''' </summary>
    Private mstrRecPathFile As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, genuForm.Media, clsUserInterface.menuResolveMode.FirstTime)
        ' In the order of genuMT.
        CboFill(cboMedType, Ty("Bild#Ton#Video#Text#Lautschrift"), -1)
    End Sub

    Private Sub frmMedia_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True
        LoadEntry()
    End Sub

    ''' <summary>
    ''' Reads the entry and its line named by gNotify; False (and the dialog ends) if there is
    ''' none.
    ''' </summary>
    Friend Function LoadEntry() As Boolean
        Dim intLin As Integer = 0
        mblnChanged = False
        mVLin = Nothing
        ' The part is bounded to the two entry columns.
        mintPart = MinMaxInt(gNotify.Media_mintPart, 1, 2)
        mintVocID = 0
        If gNotify.Media_mSelection IsNot Nothing Then mintVocID = gNotify.Media_mSelection.mintVocID(gNotify.Media_mintISelection)
        mdrow = gVF.mdtabVoc.Rows.Find(mintVocID)
        If mdrow Is Nothing Then
            clsAudio.PlayErrorSound()
            CloseForm(DialogResult.Cancel)
            Return False
        End If
        mVEntry = New clsVEntry(mintPart, ObjStr(mdrow(gVF.mstrCOL_STR_ENT(mintPart))), True, True, True, True, gVF, 0, False, "")
        ' Without a media signature, or with an empty one, the first line (0) is used.
        If gNotify.Media_mVMedsSignature IsNot Nothing AndAlso Not gNotify.Media_mVMedsSignature.IsEmpty Then
            intLin = gNotify.Media_mVMedsSignature.mintIVLin
        End If
        ' An entry with no line gets an empty one, so mVLin is never Nothing from here on.
        If mVEntry.mintNVLin = 0 Then mVEntry.InsertVLin(0, False)
        ' The line index is kept within the entry's lines, so a signature naming a line that no
        ' longer exists does not fail.
        mVLin = mVEntry.mVLin(MinMaxInt(intLin, 0, mVEntry.mintNVLin - 1))
        lblEntry.Text = Tx(Ty("Nr ~1: ~2"), CultStr(mintVocID), NoGapRefs(RemoveTags(mVLin.mstrText, "[", "]")))
        SetCbo(cboMedType, gNotify.Media_meintMedType)
        ' FillLst is called here as well, because SetCbo raises SelectedIndexChanged only when the
        ' selection actually changes.
        FillLst()
        Return True
    End Function

    Private ReadOnly Property MedType As genuMT
        Get
            ' With nothing selected (-1), the first type is used; the combo items follow the order
            ' of genuMT.
            Return CType(MaxInt(cboMedType.SelectedIndex, 0), genuMT)
        End Get
    End Property

    Private Sub FillLst()
        lstMed.Items.Clear()
        ' Before a successful LoadEntry there is no line, so the list stays empty.
        If mVLin Is Nothing Then Exit Sub
        With mVLin.mVMeds.mType(MedType)
            For intI As Integer = 0 To .mintNElem - 1
                lstMed.Items.Add(.mElem(intI).mstrText)
            Next
        End With
        ' Selects the last item, so a reference that was just added is shown as selected.
        SetLst(lstMed, lstMed.Items.Count - 1)
        ShowControls()
    End Sub

    Private Sub ShowControls()
        ' Only sound can be recorded; Play and Remove need a selected reference.
        cmdRecord.Enabled = MedType = genuMT.Aud
        cmdPlay.Enabled = lstMed.SelectedIndex >= 0
        cmdRemove.Enabled = lstMed.SelectedIndex >= 0
    End Sub

    Private Sub cboMedType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboMedType.SelectedIndexChanged
        FillLst()
    End Sub

    Private Sub lstMed_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstMed.SelectedIndexChanged
        ShowControls()
    End Sub

    ''' <summary>
    ''' Adds a file of the current media type to the line (stored in the media folder, see
    ''' clsMedia.StoreMediaFile). The reference, "" on failure.
    ''' </summary>
    Friend Function AddFile(ByVal vstrPathFile As String) As String
        Dim strRef As String
        Try
            ' AddRef runs only after the store succeeds, so a failed copy never leaves a reference
            ' in the line.
            strRef = clsMedia.StoreMediaFile(gVF, mintPart, MedType, vstrPathFile)
            AddRef(strRef)
            Return strRef
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, vstrPathFile, Ty("Die Datei kann nicht übernommen werden."))
            Return ""
        End Try
    End Function

    Private Sub AddRef(ByVal vstrRef As String)
        ' Needs mVLin, which means LoadEntry must have succeeded.
        mVLin.mVMeds.mType(MedType).AddElem(vstrRef)
        mblnChanged = True
        FillLst()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Dim strText As String
        ' The phonetic text itself is the reference; an empty or cancelled input adds nothing.
        If MedType = genuMT.Pho Then
            ' Phonetics are a text, no file.
            strText = Trim(InputBox(Ty("Lautschrift:"), Me.Text))
            If strText <> "" Then AddRef(strText)
            Exit Sub
        End If
        With gMedType(MedType)
            ' mstrSuffix is read from index 1 for mintNSuffix items, so the suffixes jpg and png
            ' give the pattern "*.jpg;*.png".
            dlgOpen.Filter = Tx(Ty("~1-Dateien|~2|Alle Dateien|*.*"), cboMedType.Text, "*." & String.Join(";*.", .mstrSuffix, 1, .mintNSuffix))
        End With
        dlgOpen.FileName = ""
        If dlgOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        AddFile(dlgOpen.FileName)
    End Sub

    ''' <summary>The first click starts a recording of the user's voice, the second stops it and adds it.</summary>
    Private Sub cmdRecord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRecord.Click
        Try
            If mWavRecording IsNot Nothing AndAlso mWavRecording.IsRecording Then
                StopRecording()
            Else
                clsMedia.StopAudio()
                ' The name carries the entry, the part and the time, for example
                ' Nr12_1_yyyyMMdd_HHmmss.wav for entry 12, part 1.
                mstrRecPathFile = PathAndFile(IO.Path.GetTempPath, Tx("Nr~1_~2_~3.wav", DataStr(mintVocID), DataStr(mintPart), Format(Now, "yyyyMMdd_HHmmss")))
                ' Records at 44100 Hz, 16 bit, mono; prgLevel shows the input level.
                mWavRecording = New clsWavRecording(mstrRecPathFile, prgLevel, 44100, 16, 1, clsWavRecording.menuTimerAction.None, clsWavRecording.menuAutoStopAction.None, clsWavRecording.menuOverflowAction.None)
                mWavRecording.StartRecording("", -1)
                cmdRecord.Text = Ty("&Stopp")
            End If
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, mstrRecPathFile, Ty("Fehler bei der Aufnahme"))
        End Try
    End Sub

    Private Sub StopRecording()
        ' Does nothing when no recording runs, so SaveEntry can always call it.
        If mWavRecording Is Nothing OrElse Not mWavRecording.IsRecording Then Exit Sub
        mWavRecording.StopRecording()
        mWavRecording.Dispose()
        mWavRecording = Nothing
        cmdRecord.Text = Ty("&Aufnehmen")
        ' The temporary file is deleted whether or not AddFile managed to store it.
        AddFile(mstrRecPathFile)
        SecureKill(mstrRecPathFile)
    End Sub

    Private Sub cmdPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPlay.Click
        If lstMed.SelectedIndex < 0 Then Exit Sub
        If Not clsMedia.PlayMedRef(gVF, mintPart, MedType, CStr(lstMed.SelectedItem), frmMedShow) Then
            MsgBox(Tx(Ty("Die Media-Datei ~1 wurde nicht gefunden."), CStr(lstMed.SelectedItem)), MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemove.Click
        If lstMed.SelectedIndex < 0 Then Exit Sub
        ' The list index equals the element index, because FillLst adds the elements in their
        ' order.
        mVLin.mVMeds.mType(MedType).RemoveElem(lstMed.SelectedIndex)
        mblnChanged = True
        FillLst()
    End Sub

    ''' <summary>Writes the changed entry to the vocabulary file.</summary>
    Friend Sub SaveEntry()
        ' A running recording is stopped and added first, so that it is part of what gets saved.
        StopRecording()
        If mblnChanged And mdrow IsNot Nothing Then
            ' The whole entry is written back as text into the same column it was read from, and
            ' its change time is set.
            mdrow(gVF.mstrCOL_STR_ENT(mintPart)) = mVEntry.ToStringVT3(False)
            mdrow("DateChanged") = Now
            mblnChanged = False
        End If
        gVFUserOpt.mintEditLastVocId = mintVocID
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        SaveEntry()
        CloseForm(DialogResult.OK)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        CloseForm(DialogResult.Cancel)
    End Sub

    Private Sub CloseForm(ByVal veResult As DialogResult)
        ' A recording that is still running here (after Cancel or a window close) is discarded: it
        ' is disposed and its file deleted without being added.
        If mWavRecording IsNot Nothing Then
            mWavRecording.Dispose()
            mWavRecording = Nothing
            SecureKill(mstrRecPathFile)
            cmdRecord.Text = Ty("&Aufnehmen")
        End If
        clsMedia.StopAudio()
        ' Only a known entry becomes the one edited last.
        If mintVocID > 0 Then gVFUserOpt.mintEditLastVocId = mintVocID
        ' The result is set before hiding, so the caller can read OK or Cancel.
        Me.DialogResult = veResult
        FormHide(Me, genuForm.Media, mblnActivated)
    End Sub

    Private Sub frmMedia_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the window's box counts as Cancel; unsaved changes are dropped and the form
        ' is only hidden.
        If UserIsClosing(Me, e) Then
            e.Cancel = True
            CloseForm(DialogResult.Cancel)
        End If
    End Sub

End Class
