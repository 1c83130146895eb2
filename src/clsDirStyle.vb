''' <summary>
''' The look of the chapter tree: gDirStyles holds one style per level (mDirStyle(0) to
''' mDirStyle(mintNDirStyle)); each style has its font, colour and the spacing of its lines.
''' </summary>
Friend Class clsDirStyle

    ' The styles per level (only in gDirStyles).
    Friend mDirStyle() As clsDirStyle
    Friend mintNDirStyle As Integer

    ' The style of one level.
    Friend mstrName As String = "Arial"
    Friend msngSize As Single = 10
    Friend msngSizeUse As Single = 10
    Friend mblnBold As Boolean = False
    Friend mblnItalic As Boolean = False
    Friend mcolFore As Color = Color.Black
    Friend mintDistBefore As Integer = 2
    Friend mintDistAfter As Integer = 2
    Friend mintHeight As Integer = 20

    ''' <summary>
    ''' gDirStyles: four levels from the file's title down to the sub-chapters.
    ''' </summary>
    Friend Sub New()
        mintNDirStyle = 3
        ReDim mDirStyle(mintNDirStyle)
        mDirStyle(0) = New clsDirStyle(14, True, 6, 4)
        mDirStyle(1) = New clsDirStyle(12, True, 4, 2)
        mDirStyle(2) = New clsDirStyle(10, False, 2, 2)
        mDirStyle(3) = New clsDirStyle(9, False, 1, 1)
    End Sub

    Private Sub New(ByVal vsngSize As Single, ByVal vblnBold As Boolean, ByVal vintDistBefore As Integer, ByVal vintDistAfter As Integer)
        msngSize = vsngSize
        msngSizeUse = vsngSize
        mblnBold = vblnBold
        mintDistBefore = vintDistBefore
        mintDistAfter = vintDistAfter
        mcolFore = Color.FromArgb(0, 0, 128)
        mintHeight = mintDistBefore + mintDistAfter + ToFont(False).Height
    End Sub

    ''' <summary>
    ''' The font of the level in its size in use, underlined with vblnUnderline.
    ''' </summary>
    Friend Function ToFont(ByVal vblnUnderline As Boolean) As Font
        Dim eStyle As FontStyle = FontStyle.Regular
        If mblnBold Then eStyle = eStyle Or FontStyle.Bold
        If mblnItalic Then eStyle = eStyle Or FontStyle.Italic
        If vblnUnderline Then eStyle = eStyle Or FontStyle.Underline
        Return NewSecureFont(mstrName, msngSizeUse, eStyle)
    End Function
End Class
