<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmExamResult
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer
	Public WithEvents lblMarkCapt As System.Windows.Forms.Label
	Public WithEvents lblMark As System.Windows.Forms.Label
	Public WithEvents lblPoints As System.Windows.Forms.Label
	Public WithEvents cmdOK As System.Windows.Forms.Button

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblMarkCapt = New System.Windows.Forms.Label
		Me.lblMark = New System.Windows.Forms.Label
		Me.lblPoints = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblMarkCapt
		'
		Me.lblMarkCapt.Location = New System.Drawing.Point(12, 12)
		Me.lblMarkCapt.Name = "lblMarkCapt"
		Me.lblMarkCapt.Size = New System.Drawing.Size(296, 20)
		Me.lblMarkCapt.TabIndex = 0
		Me.lblMarkCapt.Text = "Gesamtwertung"
		'
		'lblMark
		'
		Me.lblMark.Font = New System.Drawing.Font("Arial", 18!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMark.Location = New System.Drawing.Point(12, 36)
		Me.lblMark.Name = "lblMark"
		Me.lblMark.Size = New System.Drawing.Size(296, 36)
		Me.lblMark.TabIndex = 1
		Me.lblMark.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblPoints
		'
		Me.lblPoints.Location = New System.Drawing.Point(12, 80)
		Me.lblPoints.Name = "lblPoints"
		Me.lblPoints.Size = New System.Drawing.Size(296, 20)
		Me.lblPoints.TabIndex = 2
		Me.lblPoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(116, 108)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(88, 28)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "OK"
		'
		'frmExamResult
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(320, 148)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblPoints)
		Me.Controls.Add(Me.lblMark)
		Me.Controls.Add(Me.lblMarkCapt)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmExamResult"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Testergebnis"
		Me.ResumeLayout(False)
	End Sub
End Class
