<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmMedShow
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents imgBitmap As System.Windows.Forms.PictureBox
    Public WithEvents picAvi As System.Windows.Forms.PictureBox
    Public WithEvents rtfDisplay As System.Windows.Forms.RichTextBox
    Public WithEvents txtPreview As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.imgBitmap = New System.Windows.Forms.PictureBox()
        Me.picAvi = New System.Windows.Forms.PictureBox()
        Me.rtfDisplay = New System.Windows.Forms.RichTextBox()
        Me.txtPreview = New System.Windows.Forms.TextBox()
        CType(Me.imgBitmap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAvi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgBitmap
        '
        Me.imgBitmap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgBitmap.Name = "imgBitmap"
        Me.imgBitmap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgBitmap.TabStop = False
        Me.imgBitmap.Visible = False
        '
        'picAvi
        '
        Me.picAvi.BackColor = System.Drawing.Color.Black
        Me.picAvi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAvi.Name = "picAvi"
        Me.picAvi.TabStop = False
        Me.picAvi.Visible = False
        '
        'rtfDisplay
        '
        Me.rtfDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfDisplay.Name = "rtfDisplay"
        Me.rtfDisplay.ReadOnly = True
        Me.rtfDisplay.Visible = False
        '
        'txtPreview
        '
        Me.txtPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPreview.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPreview.Multiline = True
        Me.txtPreview.Name = "txtPreview"
        Me.txtPreview.ReadOnly = True
        Me.txtPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPreview.WordWrap = False
        Me.txtPreview.Visible = False
        '
        'frmMedShow
        '
        Me.ClientSize = New System.Drawing.Size(400, 320)
        Me.Controls.Add(Me.txtPreview)
        Me.Controls.Add(Me.rtfDisplay)
        Me.Controls.Add(Me.picAvi)
        Me.Controls.Add(Me.imgBitmap)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Name = "frmMedShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Media§§"
        CType(Me.imgBitmap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAvi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
