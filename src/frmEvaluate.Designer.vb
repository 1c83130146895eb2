<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmEvaluate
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
	Public WithEvents lblLearnedCapt As System.Windows.Forms.Label
	Public WithEvents lblLearned As System.Windows.Forms.Label
	Public WithEvents lblValueCapt As System.Windows.Forms.Label
	Public WithEvents lblValue As System.Windows.Forms.Label
	Public WithEvents lblPointsCapt As System.Windows.Forms.Label
	Public WithEvents lblPoints As System.Windows.Forms.Label
	Public WithEvents lblTimeCapt As System.Windows.Forms.Label
	Public WithEvents lblTime As System.Windows.Forms.Label
	Public WithEvents cmdOK As System.Windows.Forms.Button

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblLearnedCapt = New System.Windows.Forms.Label
		Me.lblLearned = New System.Windows.Forms.Label
		Me.lblValueCapt = New System.Windows.Forms.Label
		Me.lblValue = New System.Windows.Forms.Label
		Me.lblPointsCapt = New System.Windows.Forms.Label
		Me.lblPoints = New System.Windows.Forms.Label
		Me.lblTimeCapt = New System.Windows.Forms.Label
		Me.lblTime = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblLearnedCapt
		'
		Me.lblLearnedCapt.Location = New System.Drawing.Point(12, 12)
		Me.lblLearnedCapt.Name = "lblLearnedCapt"
		Me.lblLearnedCapt.Size = New System.Drawing.Size(180, 20)
		Me.lblLearnedCapt.TabIndex = 0
		Me.lblLearnedCapt.Text = "Gelernte Vokabeln:"
		'
		'lblLearned
		'
		Me.lblLearned.Location = New System.Drawing.Point(196, 12)
		Me.lblLearned.Name = "lblLearned"
		Me.lblLearned.Size = New System.Drawing.Size(112, 20)
		Me.lblLearned.TabIndex = 1
		Me.lblLearned.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblValueCapt
		'
		Me.lblValueCapt.Location = New System.Drawing.Point(12, 36)
		Me.lblValueCapt.Name = "lblValueCapt"
		Me.lblValueCapt.Size = New System.Drawing.Size(180, 20)
		Me.lblValueCapt.TabIndex = 2
		Me.lblValueCapt.Text = "Bewertung:"
		'
		'lblValue
		'
		Me.lblValue.Location = New System.Drawing.Point(196, 36)
		Me.lblValue.Name = "lblValue"
		Me.lblValue.Size = New System.Drawing.Size(112, 20)
		Me.lblValue.TabIndex = 3
		Me.lblValue.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPointsCapt
		'
		Me.lblPointsCapt.Location = New System.Drawing.Point(12, 60)
		Me.lblPointsCapt.Name = "lblPointsCapt"
		Me.lblPointsCapt.Size = New System.Drawing.Size(180, 20)
		Me.lblPointsCapt.TabIndex = 4
		Me.lblPointsCapt.Text = "Punkte:"
		'
		'lblPoints
		'
		Me.lblPoints.Location = New System.Drawing.Point(196, 60)
		Me.lblPoints.Name = "lblPoints"
		Me.lblPoints.Size = New System.Drawing.Size(112, 20)
		Me.lblPoints.TabIndex = 5
		Me.lblPoints.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTimeCapt
		'
		Me.lblTimeCapt.Location = New System.Drawing.Point(12, 84)
		Me.lblTimeCapt.Name = "lblTimeCapt"
		Me.lblTimeCapt.Size = New System.Drawing.Size(180, 20)
		Me.lblTimeCapt.TabIndex = 6
		Me.lblTimeCapt.Text = "Lernzeit:"
		'
		'lblTime
		'
		Me.lblTime.Location = New System.Drawing.Point(196, 84)
		Me.lblTime.Name = "lblTime"
		Me.lblTime.Size = New System.Drawing.Size(112, 20)
		Me.lblTime.TabIndex = 7
		Me.lblTime.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(116, 116)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(88, 28)
		Me.cmdOK.TabIndex = 8
		Me.cmdOK.Text = "OK"
		'
		'frmEvaluate
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(320, 156)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblTime)
		Me.Controls.Add(Me.lblTimeCapt)
		Me.Controls.Add(Me.lblPoints)
		Me.Controls.Add(Me.lblPointsCapt)
		Me.Controls.Add(Me.lblValue)
		Me.Controls.Add(Me.lblValueCapt)
		Me.Controls.Add(Me.lblLearned)
		Me.Controls.Add(Me.lblLearnedCapt)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmEvaluate"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Auswertung"
		Me.ResumeLayout(False)
	End Sub
End Class
