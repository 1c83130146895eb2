<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBreak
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
	Public WithEvents lblMsg As System.Windows.Forms.Label
	Public WithEvents lblTime As System.Windows.Forms.Label
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents tmrBreak As System.Windows.Forms.Timer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.lblMsg = New System.Windows.Forms.Label
		Me.lblTime = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.tmrBreak = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		'
		'lblMsg
		'
		Me.lblMsg.Location = New System.Drawing.Point(12, 12)
		Me.lblMsg.Name = "lblMsg"
		Me.lblMsg.Size = New System.Drawing.Size(296, 48)
		Me.lblMsg.TabIndex = 0
		'
		'lblTime
		'
		Me.lblTime.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTime.Location = New System.Drawing.Point(12, 64)
		Me.lblTime.Name = "lblTime"
		Me.lblTime.Size = New System.Drawing.Size(296, 28)
		Me.lblTime.TabIndex = 1
		Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(116, 104)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(88, 28)
		Me.cmdOK.TabIndex = 2
		Me.cmdOK.Text = "&Weiter"
		'
		'tmrBreak
		'
		Me.tmrBreak.Interval = 1000
		'
		'frmBreak
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(320, 144)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblTime)
		Me.Controls.Add(Me.lblMsg)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBreak"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Pause"
		Me.ResumeLayout(False)
	End Sub
End Class
