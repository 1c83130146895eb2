''' <summary>
''' The media window: shows a picture (imgBitmap), a video (picAvi), a text (rtfDisplay) or the
''' text preview of the text export (txtPreview). It floats above the program and hides rather
''' than closes.
''' </summary>
Friend Class frmMedShow

    Private mblnActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, Nothing, genuForm.MedShow, clsUserInterface.menuResolveMode.FirstTime)
    End Sub

    ''' <summary>Empties and hides all displays.</summary>
    Friend Sub Clear()
        If imgBitmap.Image IsNot Nothing Then
            imgBitmap.Image.Dispose()
            imgBitmap.Image = Nothing
        End If
        imgBitmap.Visible = False
        picAvi.Tag = Nothing
        picAvi.Visible = False
        rtfDisplay.Clear()
        rtfDisplay.Visible = False
        txtPreview.Clear()
        txtPreview.Visible = False
    End Sub

    ''' <summary>Stops what plays, empties the window and hides it.</summary>
    Friend Sub HideForm()
        clsMedia.StopAudio()
        Clear()
        FormHide(Me, genuForm.MedShow, mblnActivated)
    End Sub

    Private Sub frmMedShow_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        mblnActivated = True
    End Sub

    Private Sub frmMedShow_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The window stays for the next media; the user's close only hides it.
        If UserIsClosing(Me, e) Then
            e.Cancel = True
            HideForm()
        End If
    End Sub

    Private Sub frmMedShow_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            HideForm()
        End If
    End Sub

    ''' <summary>A video has no picture here: the display shows the name of its file.</summary>
    Private Sub picAvi_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picAvi.Paint
        Dim strFile As String = IO.Path.GetFileName(ObjStr(picAvi.Tag))
        If strFile = "" Then Exit Sub
        TextRenderer.DrawText(e.Graphics, Tx(Ty("Video: ~1"), strFile), Me.Font, picAvi.ClientRectangle, Color.White, _
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
    End Sub

End Class
