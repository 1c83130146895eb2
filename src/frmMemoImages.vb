''' <summary>
''' Chooses the pictures of the memo picture collection (gPicColls.mPicCollMem) for the backs of
''' the question cards and of the answer cards. OK sets gNotify.Memo_mblnUseImages.
''' </summary>
Partial Friend Class frmMemoImages
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pictures chosen for each side, as indexes into the collection (1-based), and whether
    ''' the game has found its first pair (from then on the deal keeps its pictures).
    ''' </summary>
    Friend Class clsWmfs
        Friend mblnGameStarted As Boolean
        Friend mlstQ As New List(Of Integer)
        Friend mlstA As New List(Of Integer)

        Friend ReadOnly Property ImageCountForQ() As Short
            Get
                Return CShort(mlstQ.Count)
            End Get
        End Property

        Friend ReadOnly Property ImageCountForA() As Short
            Get
                Return CShort(mlstA.Count)
            End Get
        End Property

        Friend ReadOnly Property HasQAndAImage() As Boolean
            Get
                Return mlstQ.Count > 0 And mlstA.Count > 0
            End Get
        End Property

        ''' <summary>
        ''' Picture n (1-based) of the question side.
        ''' </summary>
        Friend Function PicCollIndexForQ(ByVal vintN As Integer) As Integer
            If vintN < 1 Or vintN > mlstQ.Count Then Return 0
            Return mlstQ(vintN - 1)
        End Function

        Friend Function PicCollIndexForA(ByVal vintN As Integer) As Integer
            If vintN < 1 Or vintN > mlstA.Count Then Return 0
            Return mlstA(vintN - 1)
        End Function

        ''' <summary>
        ''' Height over width of the cards: the mean of the chosen pictures, 2/3 without any.
        ''' </summary>
        Friend Function MidRatio() As Single
            Dim sngSum As Single = 0
            Dim intN As Integer = 0
            For Each intIndex As Integer In mlstQ.Concat(mlstA)
                With gPicColls.mPicCollMem.mFile(intIndex)
                    If .mintWidth_px > 0 And .mintHeight_px > 0 Then
                        sngSum = sngSum + CSng(.mintHeight_px / .mintWidth_px)
                        intN = intN + 1
                    End If
                End With
            Next
            If intN = 0 Then Return 2.0! / 3.0!
            Return sngSum / intN
        End Function
    End Class

    Friend Wmfs As New clsWmfs
    Private mblnActivated As Boolean
    Private mdicImages As New Dictionary(Of Integer, Image)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, Nothing, genuForm.MemoImages, clsUserInterface.menuResolveMode.FirstTime)
    End Sub

    ''' <summary>
    ''' True when the memo picture collection holds any picture.
    ''' </summary>
    Friend ReadOnly Property HasImages() As Boolean
        Get
            Try
                Return gPicColls.mPicCollMem.FileCount > 0
            Catch exc As Exception
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Drops chosen pictures the collection no longer has.
    ''' </summary>
    Friend Sub OptionsSet()
        Dim intCount As Integer = 0
        If HasImages Then intCount = gPicColls.mPicCollMem.FileCount
        Wmfs.mlstQ.RemoveAll(Function(i As Integer) i > intCount)
        Wmfs.mlstA.RemoveAll(Function(i As Integer) i > intCount)
        mdicImages.Clear()
    End Sub

    ''' <summary>
    ''' The picture of a card back: image number n > 0 of the question side, -n of the answer side;
    ''' Nothing when there is none.
    ''' </summary>
    Friend Function ImageOfWmf(ByVal vshoWmfNum As Short) As Image
        Dim intIndex As Integer
        If vshoWmfNum > 0 Then
            intIndex = Wmfs.PicCollIndexForQ(vshoWmfNum)
        Else
            intIndex = Wmfs.PicCollIndexForA(-vshoWmfNum)
        End If
        If intIndex <= 0 Then Return Nothing
        If Not mdicImages.ContainsKey(intIndex) Then
            Dim imgFile As Image = Nothing
            Try
                ' The collection entry names its file
                imgFile = Image.FromFile(gPicColls.mPicCollMem.mFile(intIndex).PathFile)
            Catch exc As Exception
                imgFile = Nothing
            End Try
            mdicImages(intIndex) = imgFile
        End If
        Return mdicImages(intIndex)
    End Function

    Private Sub frmMemoImages_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim intI As Integer
        If mblnActivated Then Exit Sub
        mblnActivated = True
        gNotify.Memo_mblnUseImages = False
        lstQ.Items.Clear()
        lstA.Items.Clear()
        If HasImages Then
            For intI = 1 To gPicColls.mPicCollMem.FileCount
                lstQ.Items.Add(Tx(Ty("Bild ~1§§"), CultStr(intI)), Wmfs.mlstQ.Contains(intI))
                lstA.Items.Add(Tx(Ty("Bild ~1§§"), CultStr(intI)), Wmfs.mlstA.Contains(intI))
            Next intI
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Wmfs.mlstQ.Clear()
        Wmfs.mlstA.Clear()
        For Each intIndex As Integer In lstQ.CheckedIndices
            Wmfs.mlstQ.Add(intIndex + 1)
        Next
        For Each intIndex As Integer In lstA.CheckedIndices
            Wmfs.mlstA.Add(intIndex + 1)
        Next
        gNotify.Memo_mblnUseImages = True
        DialogResult = DialogResult.OK
        FormHide(Me, genuForm.MemoImages, mblnActivated)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        gNotify.Memo_mblnUseImages = False
        FormHide(Me, genuForm.MemoImages, mblnActivated)
    End Sub

    Private Sub frmMemoImages_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not UserIsClosing(Me, e) Then Exit Sub
        e.Cancel = True
        cmdCancel_Click(cmdCancel, New System.EventArgs())
    End Sub

End Class
