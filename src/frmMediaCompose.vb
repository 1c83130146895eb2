''' <summary>
''' Gives the word lines of the vocabulary file that have no sound the sound of their word from
''' a media database (the collections of a clsZMedCollServer): the file is stored in the media
''' folder of the vocabulary file and referred to by the line.
''' </summary>
Friend Class frmMediaCompose

    ''' <summary>The folders of the database that hold collections (index = cboSource).</summary>
    Friend Enum menuSource
        Database_PCM_raw = 0
        Database_MP3 = 1
    End Enum

    Private mblnActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, Nothing, genuForm.Media, clsUserInterface.menuResolveMode.FirstTime)
        CboFill(cboSource, Ty("Datenbank (PCM roh)#Datenbank (MP3)"), menuSource.Database_MP3)
        CboFill(cboPart, Ty("Sprache 1#Sprache 2"), 0)
        clsMediaCollKnown.FillCbo(cboLang, clsMediaCollKnown.menuLang.None, clsMediaCollKnown.menuLang.None, clsMediaCollKnown.menuLang.None)
    End Sub

    Private Sub frmMediaCompose_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True
        lblStatus.Text = ""
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        dlgFolder.SelectedPath = txtBasePath.Text
        If dlgFolder.ShowDialog(Me) = DialogResult.OK Then txtBasePath.Text = dlgFolder.SelectedPath
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStart.Click
        Dim intN As Integer
        MousePointerHourglass()
        Try
            intN = Compose(txtBasePath.Text, clsMediaCollKnown.LangOfCboCaption(cboLang.Text), CType(cboSource.SelectedIndex, menuSource), cboPart.SelectedIndex + 1)
            lblStatus.Text = Tx(Ty("~1 Zeilen haben einen Ton bekommen."), CultStr(intN))
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, txtBasePath.Text, "")
        Finally
            MousePointerDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the word of each word line without sound of the language part vintPart in the
    ''' database and gives the line the sound found. The number of lines that got one.
    ''' </summary>
    Friend Function Compose(ByVal vstrBasePath As String, ByVal veintLang As clsMediaCollKnown.menuLang, ByVal veintSource As menuSource, ByVal vintPart As Integer) As Integer
        Dim objServer As New clsZMedCollServer(vstrBasePath, veintLang, veintSource)
        Dim objEntry As clsVEntry
        Dim strFile As String
        Dim strKey As String
        Dim intN As Integer = 0
        Dim blnChanged As Boolean
        Try
            If objServer.MedCollCount = 0 Then Return 0
            For Each drow As DataRow In gVF.mdtabVoc.Rows
                If drow.RowState <> DataRowState.Deleted Then
                    objEntry = New clsVEntry(vintPart, ObjStr(drow(gVF.mstrCOL_STR_ENT(vintPart))), True, True, True, True, gVF, 0, False, "")
                    blnChanged = False
                    For intLin As Integer = 0 To objEntry.mintNWrd - 1
                        With objEntry.mVLin(intLin)
                            If Not .mVMeds.HasAud Then
                                strKey = Trim(NoGapRefs(NoSort(RemoveTags(.mstrText, "[sty ", "]"))))
                                RemoveBr(strKey)
                                strFile = IIfStr(strKey = "", "", objServer.GetMed(strKey, IO.Path.GetTempPath))
                                If strFile <> "" Then
                                    .mVMeds.mType(genuMT.Aud).AddElem(clsMedia.StoreMediaFile(gVF, vintPart, genuMT.Aud, strFile))
                                    blnChanged = True
                                    intN += 1
                                End If
                            End If
                        End With
                    Next
                    If blnChanged Then
                        drow(gVF.mstrCOL_STR_ENT(vintPart)) = objEntry.ToStringVT3(False)
                        drow("DateChanged") = Now
                    End If
                End If
            Next
        Finally
            objServer.Dispose()
        End Try
        Return intN
    End Function

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        FormHide(Me, genuForm.Media, mblnActivated)
    End Sub

    Private Sub frmMediaCompose_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If UserIsClosing(Me, e) Then
            e.Cancel = True
            FormHide(Me, genuForm.Media, mblnActivated)
        End If
    End Sub

End Class
