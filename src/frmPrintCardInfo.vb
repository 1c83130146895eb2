''' <summary>
''' Prints the cards of gNotify.PrintCardInfo_mSelection with the settings of frmPrintCard:
''' first the front sides, then, with the sheets put in again, the back sides. Printing goes
''' through .NET's printing to the printer chosen here. The output frame shows it as a modal
''' dialog over frmPrintCard.
''' </summary>
Partial Friend Class frmPrintCardInfo
    Inherits System.Windows.Forms.Form

    Private mSelection As clsSelection
    Private mOpt As clsPrintCardOpt
    Private mPrinterSettings As New Drawing.Printing.PrinterSettings
    'while printing: side and next sheet
    Private mblnPrintFront As Boolean
    Private mintSheet As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmPrintCardInfo_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' The selection and the settings may change between two prints, so they are read anew.
        mSelection = gNotify.PrintCardInfo_mSelection
        mOpt = frmPrintCard.mOpt
        lblInfo.Text = InfoText()
        lblPrinter.Text = PrinterText()
    End Sub

    Friend Function InfoText() As String
        Dim intNSheet As Integer = mOpt.SheetCount(mSelection.Count)
        Dim strText As String = Tx(Ty("~1 Vokabeln auf ~2 Blättern (~3 Kärtchen je Blatt).§§"), CultStr(mSelection.Count, True), CultStr(intNSheet, True), CultStr(mOpt.mintVocsPerPage, True))
        strText &= vbCrLf & vbCrLf & Ty("Drucken Sie zuerst die Vorderseiten. Legen Sie die bedruckten Blätter dann in derselben Reihenfolge so wieder ein, dass die leere Seite bedruckt wird, und drucken Sie die Rückseiten.§§")
        If mOpt.mblnUpsideDown Then
            strText &= " " & Ty("Die Rückseiten werden auf dem Kopf stehend gedruckt.§§")
        End If
        Return strText
    End Function

    Private Function PrinterText() As String
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Return Ty("Es ist kein Drucker installiert.§§")
        Return Tx(Ty("Drucker: ~1§§"), mPrinterSettings.PrinterName)
    End Function

    Private Sub cmdPrinter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrinter.Click
        Using dlg As New PrintDialog
            dlg.PrinterSettings = mPrinterSettings
            dlg.UseEXDialog = True
            If dlg.ShowDialog(Me) = DialogResult.OK Then mPrinterSettings = dlg.PrinterSettings
        End Using
        lblPrinter.Text = PrinterText()
    End Sub

    Private Sub cmdPrintFront_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrintFront.Click
        PrintSides(True)
    End Sub

    Private Sub cmdPrintBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrintBack.Click
        PrintSides(False)
    End Sub

    ''' <summary>
    ''' Prints one side of all sheets.
    ''' </summary>
    Friend Sub PrintSides(ByVal vblnFront As Boolean)
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox(Ty("Es ist kein Drucker installiert.§§"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mOpt.SheetCount(mSelection.Count) = 0 Then
            MsgBox(Ty("Es sind keine Vokabeln geladen oder ausgewählt!§§"))
            Exit Sub
        End If
        Try
            MousePointerHourglass()
            mblnPrintFront = vblnFront
            mintSheet = 0
            Using doc As New Drawing.Printing.PrintDocument
                doc.PrinterSettings = mPrinterSettings
                doc.DefaultPageSettings.Landscape = mOpt.blnLandscape
                doc.DocumentName = Me.Text
                AddHandler doc.PrintPage, AddressOf Doc_PrintPage
                doc.Print()
            End Using
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, mPrinterSettings.PrinterName, "")
        End Try
        MousePointerDefault()
    End Sub

    Private Sub Doc_PrintPage(ByVal sender As Object, ByVal e As Drawing.Printing.PrintPageEventArgs)
        ' The graphics' origin lies at the printer's hard margin.
        Dim sngMX As Single = e.PageSettings.HardMarginX
        Dim sngMY As Single = e.PageSettings.HardMarginY
        Dim rctPage As New RectangleF(-sngMX, -sngMY, e.PageBounds.Width, e.PageBounds.Height)
        Dim rctPrintable As New RectangleF(0, 0, e.PageBounds.Width - 2 * sngMX, e.PageBounds.Height - 2 * sngMY)
        mOpt.PaintSheet(e.Graphics, rctPage, rctPrintable, mblnPrintFront, mSelection, mintSheet, False)
        mintSheet += 1
        e.HasMorePages = mintSheet < mOpt.SheetCount(mSelection.Count)
    End Sub

End Class
