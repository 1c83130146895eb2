<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPrintCardInfo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents cmdPrinter As System.Windows.Forms.Button
    Friend WithEvents cmdPrintFront As System.Windows.Forms.Button
    Friend WithEvents cmdPrintBack As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.cmdPrinter = New System.Windows.Forms.Button()
        Me.cmdPrintFront = New System.Windows.Forms.Button()
        Me.cmdPrintBack = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(16, 16)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(470, 150)
        '
        'lblPrinter
        '
        Me.lblPrinter.Location = New System.Drawing.Point(16, 180)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(340, 20)
        '
        'cmdPrinter
        '
        Me.cmdPrinter.Location = New System.Drawing.Point(366, 176)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Size = New System.Drawing.Size(120, 25)
        Me.cmdPrinter.TabIndex = 0
        Me.cmdPrinter.Text = "&Drucker..."
        '
        'cmdPrintFront
        '
        Me.cmdPrintFront.Location = New System.Drawing.Point(16, 220)
        Me.cmdPrintFront.Name = "cmdPrintFront"
        Me.cmdPrintFront.Size = New System.Drawing.Size(220, 30)
        Me.cmdPrintFront.TabIndex = 1
        Me.cmdPrintFront.Text = "1. &Vorderseiten drucken"
        '
        'cmdPrintBack
        '
        Me.cmdPrintBack.Location = New System.Drawing.Point(266, 220)
        Me.cmdPrintBack.Name = "cmdPrintBack"
        Me.cmdPrintBack.Size = New System.Drawing.Size(220, 30)
        Me.cmdPrintBack.TabIndex = 2
        Me.cmdPrintBack.Text = "2. &Rückseiten drucken"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(386, 266)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 25)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Schließen"
        '
        'frmPrintCardInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(502, 303)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.cmdPrinter)
        Me.Controls.Add(Me.cmdPrintFront)
        Me.Controls.Add(Me.cmdPrintBack)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmPrintCardInfo"
        Me.ShowInTaskbar = False
        Me.Text = "Vokabelkärtchen drucken"
        Me.ResumeLayout(False)
    End Sub

End Class
