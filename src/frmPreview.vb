''' <summary>
''' Print preview: shows the pages of a print task one by one, drawn by the same code that
''' prints them (for cards clsPrintCardOpt.PaintSheet), on an A4 sheet with the assumed
''' printer margin.
''' </summary>
Partial Friend Class frmPreview
    Inherits System.Windows.Forms.Form

    Friend Enum menuTask
        Card = 0
    End Enum

    Private meintTask As menuTask
    Private mSelection As clsSelection
    Private mOpt As clsPrintCardOpt
    'pages: front and back of each sheet
    Private mintNPage As Integer
    '0-based page shown
    Private mintPage As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Opens a preview of the task for the selection; cards take the settings of frmPrintCard.
    ''' </summary>
    Friend Shared Sub CallShow(ByVal veintTask As menuTask, ByVal vSelection As clsSelection)
        Dim frm As New frmPreview
        With frm
            .meintTask = veintTask
            .mSelection = vSelection
            .mOpt = frmPrintCard.mOpt
            .mintNPage = 2 * .mOpt.SheetCount(vSelection.Count)
            .mintPage = 0
            .Text = Ty("Vorschau: Vokabelkärtchen§§")
            .ShowPage()
            .Show(gfrmOutputFrame)
        End With
    End Sub

    Friend ReadOnly Property PageCount() As Integer
        Get
            Return mintNPage
        End Get
    End Property

    ''' <summary>
    ''' Draws page mintPage into a bitmap at 100 dpi (1 pixel = 1/100 inch, the printer's unit).
    ''' </summary>
    Friend Sub ShowPage()
        Dim bmpOld As Image = picPage.Image
        If mintNPage = 0 Then
            picPage.Image = Nothing
            lblPage.Text = Ty("Keine Vokabeln ausgewählt§§")
        Else
            Dim sz As Size = mOpt.PageSize
            Dim bmp As New Bitmap(sz.Width, sz.Height)
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                Dim rctPage As New RectangleF(0, 0, sz.Width, sz.Height)
                Dim rctPrintable As RectangleF = rctPage
                rctPrintable.Inflate(-clsPrintCardOpt.mintASSUMED_MARGIN, -clsPrintCardOpt.mintASSUMED_MARGIN)
                mOpt.PaintSheet(g, rctPage, rctPrintable, mintPage Mod 2 = 0, mSelection, mintPage \ 2, False)
            End Using
            picPage.Image = bmp
            lblPage.Text = Tx(Ty("Seite ~1 von ~2 (~3)§§"), CultStr(mintPage + 1), CultStr(mintNPage), IIf(mintPage Mod 2 = 0, Ty("Vorderseite§§"), Ty("Rückseite§§")).ToString)
        End If
        If bmpOld IsNot Nothing Then bmpOld.Dispose()
        cmdPrev.Enabled = mintPage > 0
        cmdNext.Enabled = mintPage < mintNPage - 1
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrev.Click
        If mintPage > 0 Then mintPage -= 1
        ShowPage()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        If mintPage < mintNPage - 1 Then mintPage += 1
        ShowPage()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub frmPreview_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If picPage.Image IsNot Nothing Then picPage.Image.Dispose()
    End Sub

End Class
