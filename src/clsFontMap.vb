''' <summary>
''' Character maps of the special fonts of the vocabulary file: RefreshHelp fills the menu items
''' (one per style font other than the standard font), Show draws the characters of one of them.
''' </summary>
Friend Class clsFontMap

    Private Const mintN_ITEM As Integer = 5
    Private mlstFont As New List(Of String)

    ''' <summary>
    ''' Shows a menu item for each special font of the file (at most five), with its separator.
    ''' </summary>
    Friend Sub RefreshHelp(ByVal vVF As clsVF, ByVal vmmuSep As ToolStripItem, ByVal vmmu1 As ToolStripItem, ByVal vmmu2 As ToolStripItem, _
                           ByVal vmmu3 As ToolStripItem, ByVal vmmu4 As ToolStripItem, ByVal vmmu5 As ToolStripItem)
        Dim ammu() As ToolStripItem = {Nothing, vmmu1, vmmu2, vmmu3, vmmu4, vmmu5}
        Dim stys As clsSty = vVF.Stys
        mlstFont.Clear()
        For i As Integer = 1 To stys.mintNSty - 1
            Dim strFont As String = stys.mSty(i).mstrName
            If strFont <> stys.mSty(0).mstrName AndAlso Not mlstFont.Contains(strFont) AndAlso mlstFont.Count < mintN_ITEM Then mlstFont.Add(strFont)
        Next
        For i As Integer = 1 To mintN_ITEM
            If ammu(i) Is Nothing Then Continue For
            ammu(i).Visible = (i <= mlstFont.Count)
            If i <= mlstFont.Count Then ammu(i).Text = Tx(Ty("Zeichentabelle ~1"), mlstFont(i - 1))
        Next
        If vmmuSep IsNot Nothing Then vmmuSep.Visible = mlstFont.Count > 0
    End Sub

    ''' <summary>
    ''' Shows the characters 32 to 255 of font vintIndex (1-based) in the media window.
    ''' </summary>
    Friend Sub Show(ByVal vintIndex As Integer, ByVal vfrm As frmMedShow)
        If vintIndex < 1 Or vintIndex > mlstFont.Count Then Exit Sub
        Dim intCell As Integer = 28
        Dim bmp As New Bitmap(16 * intCell + 1, 14 * intCell + 1)
        Using gr As Graphics = Graphics.FromImage(bmp), fnt As Font = NewSecureFont(mlstFont(vintIndex - 1), 12), fntSmall As Font = NewSecureFont("Arial", 6)
            gr.Clear(Color.White)
            For intChar As Integer = 32 To 255
                Dim intX As Integer = ((intChar - 32) Mod 16) * intCell
                Dim intY As Integer = ((intChar - 32) \ 16) * intCell
                gr.DrawRectangle(Pens.LightGray, intX, intY, intCell, intCell)
                gr.DrawString(ChrW(intChar), fnt, Brushes.Black, intX + 4, intY + 2)
                gr.DrawString(CStr(intChar), fntSmall, Brushes.Gray, intX + 1, intY + intCell - 10)
            Next
        End Using
        vfrm.Clear()
        vfrm.imgBitmap.Image = bmp
        vfrm.imgBitmap.Visible = True
        vfrm.Text = Tx(Ty("Zeichentabelle ~1"), mlstFont(vintIndex - 1))
        vfrm.ClientSize = New Size(bmp.Width, bmp.Height)
        vfrm.Show()
        vfrm.BringToFront()
    End Sub
End Class
