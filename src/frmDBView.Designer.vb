<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDBView
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents lblCols As System.Windows.Forms.Label
    Public WithEvents lstCols As System.Windows.Forms.CheckedListBox
    Public WithEvents cmdUp As System.Windows.Forms.Button
    Public WithEvents cmdDown As System.Windows.Forms.Button
    Public WithEvents lblResults As System.Windows.Forms.Label
    Public WithEvents chkResValue As System.Windows.Forms.CheckBox
    Public WithEvents chkResFirstLearned As System.Windows.Forms.CheckBox
    Public WithEvents chkResLastLearned As System.Windows.Forms.CheckBox
    Public WithEvents chkResAge As System.Windows.Forms.CheckBox
    Public WithEvents chkResUnits As System.Windows.Forms.CheckBox
    Public WithEvents chkResTutBox As System.Windows.Forms.CheckBox
    Public WithEvents chkResBook As System.Windows.Forms.CheckBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCols = New System.Windows.Forms.Label
        Me.lstCols = New System.Windows.Forms.CheckedListBox
        Me.cmdUp = New System.Windows.Forms.Button
        Me.cmdDown = New System.Windows.Forms.Button
        Me.lblResults = New System.Windows.Forms.Label
        Me.chkResValue = New System.Windows.Forms.CheckBox
        Me.chkResFirstLearned = New System.Windows.Forms.CheckBox
        Me.chkResLastLearned = New System.Windows.Forms.CheckBox
        Me.chkResAge = New System.Windows.Forms.CheckBox
        Me.chkResUnits = New System.Windows.Forms.CheckBox
        Me.chkResTutBox = New System.Windows.Forms.CheckBox
        Me.chkResBook = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblCols
        '
        Me.lblCols.Location = New System.Drawing.Point(12, 9)
        Me.lblCols.Name = "lblCols"
        Me.lblCols.Size = New System.Drawing.Size(300, 18)
        Me.lblCols.TabIndex = 0
        Me.lblCols.Text = "Spalten der Vokabeltabelle (in dieser Reihenfolge):"
        '
        'lstCols
        '
        Me.lstCols.Location = New System.Drawing.Point(12, 30)
        Me.lstCols.Name = "lstCols"
        Me.lstCols.Size = New System.Drawing.Size(300, 220)
        Me.lstCols.TabIndex = 1
        Me.lstCols.CheckOnClick = True
        '
        'cmdUp
        '
        Me.cmdUp.Location = New System.Drawing.Point(320, 30)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(90, 25)
        Me.cmdUp.TabIndex = 2
        Me.cmdUp.Text = "Nach oben"
        '
        'cmdDown
        '
        Me.cmdDown.Location = New System.Drawing.Point(320, 60)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(90, 25)
        Me.cmdDown.TabIndex = 3
        Me.cmdDown.Text = "Nach unten"
        '
        'lblResults
        '
        Me.lblResults.Location = New System.Drawing.Point(12, 262)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(300, 18)
        Me.lblResults.TabIndex = 4
        Me.lblResults.Text = "Lernergebnisse als Spalten zeigen:"
        '
        'chkResValue
        '
        Me.chkResValue.Location = New System.Drawing.Point(12, 284)
        Me.chkResValue.Name = "chkResValue"
        Me.chkResValue.Size = New System.Drawing.Size(300, 20)
        Me.chkResValue.TabIndex = 5
        Me.chkResValue.Text = "Wertung"
        '
        'chkResFirstLearned
        '
        Me.chkResFirstLearned.Location = New System.Drawing.Point(12, 306)
        Me.chkResFirstLearned.Name = "chkResFirstLearned"
        Me.chkResFirstLearned.Size = New System.Drawing.Size(300, 20)
        Me.chkResFirstLearned.TabIndex = 6
        Me.chkResFirstLearned.Text = "Erstes Lerndatum"
        '
        'chkResLastLearned
        '
        Me.chkResLastLearned.Location = New System.Drawing.Point(12, 328)
        Me.chkResLastLearned.Name = "chkResLastLearned"
        Me.chkResLastLearned.Size = New System.Drawing.Size(300, 20)
        Me.chkResLastLearned.TabIndex = 7
        Me.chkResLastLearned.Text = "Letztes Lerndatum"
        '
        'chkResAge
        '
        Me.chkResAge.Location = New System.Drawing.Point(12, 350)
        Me.chkResAge.Name = "chkResAge"
        Me.chkResAge.Size = New System.Drawing.Size(300, 20)
        Me.chkResAge.TabIndex = 8
        Me.chkResAge.Text = "Alter"
        '
        'chkResUnits
        '
        Me.chkResUnits.Location = New System.Drawing.Point(12, 372)
        Me.chkResUnits.Name = "chkResUnits"
        Me.chkResUnits.Size = New System.Drawing.Size(300, 20)
        Me.chkResUnits.TabIndex = 9
        Me.chkResUnits.Text = "Lektionen"
        '
        'chkResTutBox
        '
        Me.chkResTutBox.Location = New System.Drawing.Point(12, 394)
        Me.chkResTutBox.Name = "chkResTutBox"
        Me.chkResTutBox.Size = New System.Drawing.Size(300, 20)
        Me.chkResTutBox.TabIndex = 10
        Me.chkResTutBox.Text = "Tutor"
        '
        'chkResBook
        '
        Me.chkResBook.Location = New System.Drawing.Point(12, 416)
        Me.chkResBook.Name = "chkResBook"
        Me.chkResBook.Size = New System.Drawing.Size(300, 20)
        Me.chkResBook.TabIndex = 11
        Me.chkResBook.Text = "Lesezeichen"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(234, 448)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 25)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(325, 448)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Text = "Abbrechen"
        '
        'frmDBView
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(422, 485)
        Me.Controls.Add(Me.lblCols)
        Me.Controls.Add(Me.lstCols)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.chkResValue)
        Me.Controls.Add(Me.chkResFirstLearned)
        Me.Controls.Add(Me.chkResLastLearned)
        Me.Controls.Add(Me.chkResAge)
        Me.Controls.Add(Me.chkResUnits)
        Me.Controls.Add(Me.chkResTutBox)
        Me.Controls.Add(Me.chkResBook)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spalten der Vokabeltabelle"
        Me.ResumeLayout(False)
    End Sub

End Class
