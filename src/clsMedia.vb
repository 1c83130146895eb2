''' <summary>
''' Plays and shows the media of entries. A media reference of a line (clsVMedElem) names a
''' file; it is looked up in the folders of the vocabulary file's media sources (of the language
''' and media type; relative folders lie beside the vocabulary file) and then in the installed
''' media collections. Sound plays through clsAudio; pictures, videos and texts show in the form
''' that asks (if it has the display controls imgBitmap, picAvi, rtfDisplay) or in frmMedShow.
''' </summary>
Friend Class clsMedia

    ''' <summary>What a click on a pane looks for: a symbol or the text of a line.</summary>
    Friend Enum menuCheckFor
        Symbol = 1
        Text = 2
    End Enum

    ''' <summary>What a click on a pane found.</summary>
    Friend Enum menuResult
        None = 0
        MediaPlayed = 1
        SymbolInf = 2
        SymbolPhr = 3
    End Enum

    ' The sounds of one call play one after another.
    Private Shared mAudioQueue As New clsAudioQueue
    ' The media collections already opened, by their index file.
    Private Shared mdicColl As New Dictionary(Of String, clsMediaColl)(StringComparer.OrdinalIgnoreCase)

    ' ===================== Looking up =====================

    ''' <summary>
    ''' The file of a media reference of the language (1 or 2) and media type; "" if it is
    ''' nowhere.
    ''' </summary>
    Friend Shared Function FindMediaFile(ByVal vVF As clsVF, ByVal vintLang As Integer, ByVal veintMT As genuMT, ByVal vstrRef As String) As String
        Dim strRef As String
        Dim strPathFile As String
        Dim strPathVF As String = ""
        If String.IsNullOrEmpty(vstrRef) Then Return ""
        strRef = vstrRef.Trim
        If IO.Path.IsPathRooted(strRef) Then
            If FileExists(strRef) Then Return strRef
            strRef = IO.Path.GetFileName(strRef)
        End If
        If vVF IsNot Nothing Then
            strPathVF = PathOf(vVF.PathFile)
            If vintLang >= 0 AndAlso vintLang <= UBound(vVF.mMediaSources) AndAlso vVF.mMediaSources(vintLang) IsNot Nothing _
               AndAlso CInt(veintMT) <= UBound(vVF.mMediaSources(vintLang)) AndAlso vVF.mMediaSources(vintLang)(veintMT) IsNot Nothing Then
                For Each strFolder As String In vVF.mMediaSources(vintLang)(veintMT).mlstFolder
                    strPathFile = PathAndFile(AbsoluteFolder(strFolder, strPathVF), strRef)
                    If FileExists(strPathFile) Then Return strPathFile
                Next
            End If
        End If
        ' Beside the vocabulary file itself.
        If strPathVF <> "" AndAlso FileExists(PathAndFile(strPathVF, strRef)) Then Return PathAndFile(strPathVF, strRef)
        Return FindInCollections(veintMT, strRef)
    End Function

    ''' <summary>
    ''' The folder where new media of the language and type go: the first folder of the media
    ''' source (absolute); "" if the vocabulary file has no place yet.
    ''' </summary>
    Friend Shared Function MediaFolder(ByVal vVF As clsVF, ByVal vintLang As Integer, ByVal veintMT As genuMT) As String
        Dim strPathVF As String = PathOf(vVF.PathFile)
        Dim strFolder As String = ""
        If vVF.mMediaSources(vintLang) IsNot Nothing AndAlso vVF.mMediaSources(vintLang)(veintMT) IsNot Nothing Then
            strFolder = vVF.mMediaSources(vintLang)(veintMT).FirstFolder
        End If
        If IO.Path.IsPathRooted(strFolder) Then Return strFolder
        If strPathVF = "" Then Return ""
        Return AbsoluteFolder(strFolder, strPathVF)
    End Function

    ''' <summary>
    ''' Stores a media file for the language and type: it is copied into the media folder (a
    ''' file of the same name and other content there gives a new name); without a media folder
    ''' (a vocabulary file not saved yet) the reference keeps the whole path. The reference.
    ''' </summary>
    Friend Shared Function StoreMediaFile(ByVal vVF As clsVF, ByVal vintLang As Integer, ByVal veintMT As genuMT, ByVal vstrPathFile As String) As String
        Dim strFolder As String = MediaFolder(vVF, vintLang, veintMT)
        Dim strTarget As String
        Dim intN As Integer = 1
        If strFolder = "" Then Return vstrPathFile
        strTarget = PathAndFile(strFolder, IO.Path.GetFileName(vstrPathFile))
        Do While FileExists(strTarget) AndAlso Not SameFile(strTarget, vstrPathFile)
            intN += 1
            strTarget = PathAndFile(strFolder, IO.Path.GetFileNameWithoutExtension(vstrPathFile) & "_" & DataStr(intN) & IO.Path.GetExtension(vstrPathFile))
        Loop
        If Not FileExists(strTarget) Then
            CreateDirTree(strFolder, False)
            IO.File.Copy(vstrPathFile, strTarget)
        End If
        Return IO.Path.GetFileName(strTarget)
    End Function

    Private Shared Function SameFile(ByVal vstrPathFile1 As String, ByVal vstrPathFile2 As String) As Boolean
        If String.Equals(IO.Path.GetFullPath(vstrPathFile1), IO.Path.GetFullPath(vstrPathFile2), StringComparison.OrdinalIgnoreCase) Then Return True
        If SecureFileSize(vstrPathFile1) <> SecureFileSize(vstrPathFile2) Then Return False
        Return IO.File.ReadAllBytes(vstrPathFile1).SequenceEqual(IO.File.ReadAllBytes(vstrPathFile2))
    End Function

    ''' <summary>A folder of a media source: absolute as it is, else relative to the vocabulary file.</summary>
    Private Shared Function AbsoluteFolder(ByVal vstrFolder As String, ByVal vstrPathVF As String) As String
        If vstrFolder = "" Then Return vstrPathVF
        If IO.Path.IsPathRooted(vstrFolder) Then Return vstrFolder
        Return PathAndFile(vstrPathVF, vstrFolder)
    End Function

    ''' <summary>The media file from the installed media collections of the media type.</summary>
    Private Shared Function FindInCollections(ByVal veintMT As genuMT, ByVal vstrRef As String) As String
        Dim intI As Integer
        Dim objKnown As clsMediaCollKnown
        Dim objColl As clsMediaColl = Nothing
        Dim strResult As String
        If gInstallInfo Is Nothing Then Return ""
        For intI = 1 To gInstallInfo.mintNMediaCollKnown
            objKnown = gInstallInfo.mMediaCollKnown(intI)
            If objKnown IsNot Nothing AndAlso objKnown.mblnInstalled AndAlso objKnown.meintMedType = veintMT Then
                If Not mdicColl.TryGetValue(objKnown.mstrPathFile, objColl) Then
                    objColl = New clsMediaColl(clsVF.menuAuthorType.Publisher, genuVersion.V3, NoSuffix(objKnown.mstrPathFile, gstrSUFFIX_MI(genuVersion.V3)), False)
                    mdicColl(objKnown.mstrPathFile) = objColl
                End If
                strResult = objColl.GetMed(veintMT, vstrRef, IO.Path.GetTempPath)
                If strResult <> "" Then Return strResult
            End If
        Next
        Return ""
    End Function

    ''' <summary>The media type of a kind of view.</summary>
    Private Shared Function MedTypeOfView(ByVal veintView As genuMTView) As genuMT
        Select Case veintView
            Case genuMTView.Pic : Return genuMT.Pic
            Case genuMTView.Vid : Return genuMT.Vid
            Case genuMTView.Txt : Return genuMT.Txt
            Case genuMTView.PhoIPA, genuMTView.PhoHAPI : Return genuMT.Pho
            Case Else : Return genuMT.Aud
        End Select
    End Function

    ' ===================== Playing =====================

    ''' <summary>
    ''' Plays a sound file (from vintFrom_ms to vintTo_ms; -1: start, end); with vblnWait it
    ''' returns when the sound has ended. False if the file cannot be played.
    ''' </summary>
    Friend Shared Function PlayFile(ByVal vstrPathFile As String, ByVal vblnWait As Boolean, ByVal vintFrom_ms As Integer, ByVal vintTo_ms As Integer) As Boolean
        mAudioQueue.Clear()
        If Not clsAudio.PlayFile(vstrPathFile, vintFrom_ms, vintTo_ms) Then Return False
        If vblnWait Then clsAudio.WaitEnd()
        Return True
    End Function

    ''' <summary>
    ''' Plays the media of a line (vMeds) of the language vintLang: the view vintView, or with
    ''' Unknown the sounds (else the first other medium). The sounds play one after another; a
    ''' picture, video or text shows in frmMedShow. With vblnMaySuppressAudio the sound is left
    ''' out when the line has a video. vblnShowMsg tells the user of a missing file; a click
    ''' (vblnClickedByUser) on a line without such media gives the error sound. True if
    ''' something played or showed.
    ''' </summary>
    Friend Shared Function PlayCall(ByVal vVF As clsVF, ByVal vVP As clsVP, ByVal vintLang As Integer, ByVal veintCT As genuCT, ByVal veintView As genuMTView, ByVal vMeds As clsVMeds, _
                                    ByVal vblnClickedByUser As Boolean, ByVal vblnShowMsg As Boolean, ByVal vblnMaySuppressAudio As Boolean) As Boolean
        Return PlayMeds(vVF, vintLang, veintView, vMeds, vblnClickedByUser, vblnShowMsg, vblnMaySuppressAudio, frmMedShow)
    End Function

    Private Shared Function PlayMeds(ByVal vVF As clsVF, ByVal vintLang As Integer, ByVal veintView As genuMTView, ByVal vMeds As clsVMeds, _
                                     ByVal vblnClickedByUser As Boolean, ByVal vblnShowMsg As Boolean, ByVal vblnMaySuppressAudio As Boolean, ByVal vfrmShow As Form) As Boolean
        Dim eintMT As genuMT
        Dim lstMissing As New List(Of String)
        Dim blnPlayed As Boolean = False
        If vMeds Is Nothing OrElse vMeds.Count = 0 Then
            If vblnClickedByUser Then clsAudio.PlayErrorSound()
            Return False
        End If
        If veintView = genuMTView.Unknown Then
            If vMeds.HasAud Then
                eintMT = genuMT.Aud
            Else
                For Each eint As genuMT In New genuMT() {genuMT.Pic, genuMT.Vid, genuMT.Txt, genuMT.Pho}
                    If vMeds.mType(eint).mintNElem > 0 Then eintMT = eint : Exit For
                Next
            End If
        Else
            eintMT = MedTypeOfView(veintView)
        End If
        With vMeds.mType(eintMT)
            If .mintNElem = 0 Then
                If vblnClickedByUser Then clsAudio.PlayErrorSound()
                Return False
            End If
            Select Case eintMT
                Case genuMT.Aud
                    If vblnMaySuppressAudio And vMeds.mType(genuMT.Vid).mintNElem > 0 Then Return False
                    StopAudio()
                    For intI As Integer = 0 To .mintNElem - 1
                        Dim strPathFile As String = FindMediaFile(vVF, vintLang, eintMT, .mElem(intI).mstrText)
                        If strPathFile = "" Then lstMissing.Add(.mElem(intI).mstrText) Else mAudioQueue.Add(strPathFile)
                    Next
                    If mAudioQueue.Count > 0 Then blnPlayed = mAudioQueue.Start()
                Case genuMT.Pho
                    ShowText(vfrmShow, .mElem(0).mstrText, False)
                    blnPlayed = True
                Case Else
                    Dim strPathFile As String = FindMediaFile(vVF, vintLang, eintMT, .mElem(0).mstrText)
                    If strPathFile = "" Then
                        lstMissing.Add(.mElem(0).mstrText)
                    Else
                        blnPlayed = ShowFile(vfrmShow, eintMT, strPathFile)
                    End If
            End Select
        End With
        If lstMissing.Count > 0 And vblnShowMsg Then
            MsgBox(Tx(Ty("Die Media-Datei ~1 wurde nicht gefunden."), String.Join(", ", lstMissing.ToArray)), MsgBoxStyle.Exclamation)
        ElseIf lstMissing.Count > 0 And Not blnPlayed And vblnClickedByUser Then
            clsAudio.PlayErrorSound()
        End If
        Return blnPlayed
    End Function

    ''' <summary>
    ''' Plays the sound of the first line of the pane whose place in the matrices of words
    ''' (vstrVocMx) and sentences (vstrSentMx) is "3" (a line to ask), else of its first shown
    ''' line (not "0") with sound. The flags as PlayCall.
    ''' </summary>
    Friend Shared Function PlayFirstMx3(ByVal vVF As clsVF, ByVal vVP As clsVP, ByVal vintLang As Integer, ByVal veintCT As genuCT, ByVal vstrVocMx As String, ByVal vstrSentMx As String, _
                                        ByVal vblnClickedByUser As Boolean, ByVal vblnShowMsg As Boolean, ByVal vblnMaySuppressAudio As Boolean, ByVal veintCont As clsAbf.menuCont) As Boolean
        Dim objEntry As clsVEntry
        Dim intLin As Integer
        Dim objFirst As clsVMeds = Nothing
        If vVP Is Nothing OrElse vVP.VEntry Is Nothing Then Return False
        objEntry = vVP.VEntry
        For intLin = 0 To objEntry.mintNVLin - 1
            With objEntry.mVLin(intLin)
                If .mVMeds IsNot Nothing AndAlso .mVMeds.HasAud Then
                    Select Case objEntry.MxCharOfLin(intLin, vstrVocMx, vstrSentMx)
                        Case "3"
                            objFirst = .mVMeds
                            Exit For
                        Case "0"
                            ' A hidden line does not sound.
                        Case Else
                            If objFirst Is Nothing Then objFirst = .mVMeds
                    End Select
                End If
            End With
        Next
        If objFirst Is Nothing Then Return False
        Return PlayMeds(vVF, vintLang, genuMTView.Aud, objFirst, vblnClickedByUser, vblnShowMsg, vblnMaySuppressAudio, frmMedShow)
    End Function

    ''' <summary>
    ''' Plays the media of the sentence that was shown last (sentence vintShowTillSent, 1-based,
    ''' when vblnPhr) or of the first word line (when vblnWrd and no sentence is shown);
    ''' vblnOnlyAudio leaves out the other media.
    ''' </summary>
    Friend Shared Function PlayMxPos(ByVal vVF As clsVF, ByVal vVP As clsVP, ByVal vintLang As Integer, ByVal veintCT As genuCT, ByVal vblnWrd As Boolean, ByVal vblnPhr As Boolean, _
                                     ByVal vintShowTillSent As Integer, ByVal vblnClickedByUser As Boolean, ByVal vblnShowMsg As Boolean, ByVal vblnMaySuppressAudio As Boolean, ByVal vblnOnlyAudio As Boolean) As Boolean
        Dim objEntry As clsVEntry
        Dim objMeds As clsVMeds = Nothing
        Dim intLin As Integer
        If vVP Is Nothing OrElse vVP.VEntry Is Nothing Then Return False
        objEntry = vVP.VEntry
        If vblnPhr And vintShowTillSent > 0 Then
            intLin = objEntry.mintNWrd + vintShowTillSent - 1
            If intLin < objEntry.mintNVLin Then objMeds = objEntry.mVLin(intLin).mVMeds
        ElseIf vblnWrd And objEntry.mintNWrd > 0 Then
            objMeds = objEntry.mVLin(0).mVMeds
        End If
        Return PlayMeds(vVF, vintLang, IIf(vblnOnlyAudio, genuMTView.Aud, genuMTView.Unknown), objMeds, vblnClickedByUser, vblnShowMsg, vblnMaySuppressAudio, frmMedShow)
    End Function

    ''' <summary>
    ''' Handles a click at (vintX, vintY) on a pane (in the pane's coordinates): an info or
    ''' sentence symbol is told to the caller; a media symbol (vCheckFor Symbol) or the text of a
    ''' line (Text) plays the line's media, which show in vfrm (or frmMedShow). None when the
    ''' click hits nothing of the kind or no medium could be played.
    ''' </summary>
    Friend Shared Function PlayMediaOrInfo(ByVal vVF As clsVF, ByVal vVP As clsVP, ByVal vintLang As Integer, ByVal vintX As Integer, ByVal vintY As Integer, _
                                           ByVal veButton As MouseButtons, ByVal vCheckFor As menuCheckFor, ByVal vfrm As Form) As menuResult
        Dim objPrin As clsPrin
        Dim objPrePrin As clsPrePrin
        If vVP Is Nothing OrElse veButton <> MouseButtons.Left Then Return menuResult.None
        objPrin = vVP.PrinAt(vintX, vintY)
        If objPrin Is Nothing OrElse objPrin.mintPrePrin < 1 OrElse objPrin.mintPrePrin > vVP.mintNPrePrin Then Return menuResult.None
        objPrePrin = vVP.mPrePrin(objPrin.mintPrePrin)
        Select Case objPrePrin.meintCont
            Case clsVP.menuCont.SymbolInf
                If vCheckFor = menuCheckFor.Symbol Then Return menuResult.SymbolInf
            Case clsVP.menuCont.SymbolPhr
                If vCheckFor = menuCheckFor.Symbol Then Return menuResult.SymbolPhr
            Case clsVP.menuCont.SymbolMed, clsVP.menuCont.MedText
                ' The symbol or the name of one medium plays that medium.
                If (vCheckFor = menuCheckFor.Symbol) = (objPrePrin.meintCont = clsVP.menuCont.SymbolMed) AndAlso objPrePrin.mVMedElem IsNot Nothing Then
                    With objPrePrin.mVMedElem
                        If PlayMedRef(vVF, vintLang, .ParentMedType.Type, .mstrText, vfrm) Then Return menuResult.MediaPlayed
                    End With
                End If
            Case clsVP.menuCont.Text, clsVP.menuCont.TextSep
                If vCheckFor = menuCheckFor.Text AndAlso objPrePrin.mVLin IsNot Nothing Then
                    If PlayMeds(vVF, vintLang, genuMTView.Unknown, objPrePrin.mVLin.mVMeds, False, False, False, vfrm) Then Return menuResult.MediaPlayed
                End If
        End Select
        Return menuResult.None
    End Function

    ''' <summary>
    ''' Plays (sound) or shows (picture, video, text, phonetics) one media reference of the
    ''' language; False if its file is not found or cannot be played.
    ''' </summary>
    Friend Shared Function PlayMedRef(ByVal vVF As clsVF, ByVal vintLang As Integer, ByVal veintMT As genuMT, ByVal vstrRef As String, ByVal vfrm As Form) As Boolean
        Dim strPathFile As String
        If veintMT = genuMT.Pho Then
            ShowText(vfrm, vstrRef, False)
            Return True
        End If
        strPathFile = FindMediaFile(vVF, vintLang, veintMT, vstrRef)
        If strPathFile = "" Then Return False
        If veintMT = genuMT.Aud Then Return PlayFile(strPathFile, False, -1, -1)
        Return ShowFile(vfrm, veintMT, strPathFile)
    End Function

    ''' <summary>Stops the sounds (the one playing and those waiting).</summary>
    Friend Shared Sub StopAudio()
        mAudioQueue.Clear()
        clsAudio.StopAudio()
    End Sub

    ''' <summary>Stops a video: its display is cleared.</summary>
    Friend Shared Sub StopVideo()
        Dim ctl As Control
        If Not frmMedShow.Visible Then Exit Sub
        ctl = frmMedShow.picAvi
        If ctl.Visible Then frmMedShow.Clear()
    End Sub

    ' ===================== Showing =====================

    ''' <summary>The control of the name in the form (or in frmMedShow, if the form has none).</summary>
    Private Shared Function DisplayControl(ByRef rfrm As Form, ByVal vstrName As String) As Control
        Dim actl() As Control
        If rfrm IsNot Nothing Then
            actl = rfrm.Controls.Find(vstrName, True)
            If actl.Length > 0 Then Return actl(0)
        End If
        rfrm = frmMedShow
        Return rfrm.Controls.Find(vstrName, True)(0)
    End Function

    ''' <summary>Shows a picture, video or text file; False if it cannot be read.</summary>
    Private Shared Function ShowFile(ByVal vfrm As Form, ByVal veintMT As genuMT, ByVal vstrPathFile As String) As Boolean
        Dim frm As Form = vfrm
        Try
            Select Case veintMT
                Case genuMT.Pic
                    Dim pic As PictureBox = DirectCast(DisplayControl(frm, "imgBitmap"), PictureBox)
                    ' The picture is read into memory, so its file stays free.
                    Using img As Image = Image.FromFile(vstrPathFile)
                        If pic.Image IsNot Nothing Then pic.Image.Dispose()
                        pic.Image = New Bitmap(img)
                    End Using
                    pic.SizeMode = PictureBoxSizeMode.Zoom
                    pic.Visible = True
                    pic.BringToFront()
                Case genuMT.Vid
                    ' A video has no device here: its first frame is not drawn, the display names it.
                    Dim pic As PictureBox = DirectCast(DisplayControl(frm, "picAvi"), PictureBox)
                    pic.Tag = vstrPathFile
                    pic.Visible = True
                    pic.BringToFront()
                    pic.Invalidate()
                Case genuMT.Txt
                    Dim rtf As RichTextBox = DirectCast(DisplayControl(frm, "rtfDisplay"), RichTextBox)
                    If LCase(SuffixOfFile(vstrPathFile, False)) = "rtf" Then
                        rtf.LoadFile(vstrPathFile, RichTextBoxStreamType.RichText)
                    Else
                        rtf.Text = IO.File.ReadAllText(vstrPathFile, Text.Encoding.Default)
                    End If
                    rtf.Visible = True
                    rtf.BringToFront()
                Case Else
                    Return False
            End Select
            If TypeOf frm Is frmMedShow AndAlso Not frm.Visible Then FormShow(frm, genuForm.MedShow)
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, vstrPathFile, Ty("Die Media-Datei kann nicht gezeigt werden."))
            Return False
        End Try
    End Function

    ''' <summary>Shows a text (such as phonetics) in the text display.</summary>
    Private Shared Sub ShowText(ByVal vfrm As Form, ByVal vstrText As String, ByVal vblnRtf As Boolean)
        Dim frm As Form = vfrm
        Dim rtf As RichTextBox = DirectCast(DisplayControl(frm, "rtfDisplay"), RichTextBox)
        If vblnRtf Then rtf.Rtf = vstrText Else rtf.Text = vstrText
        rtf.Visible = True
        rtf.BringToFront()
        If TypeOf frm Is frmMedShow AndAlso Not frm.Visible Then FormShow(frm, genuForm.MedShow)
    End Sub

End Class
