<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFrame
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Public WithEvents mmuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuSepRecent As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuSepExit As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuEditVoc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuDict As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuUnit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuSepTut As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuTutNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuTutUnit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pnlFile As System.Windows.Forms.Panel
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents lstFile As System.Windows.Forms.ListBox
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Public WithEvents cmdOpenOther As System.Windows.Forms.Button
    Public WithEvents pnlCmdGen As System.Windows.Forms.Panel
    Public WithEvents cmdGenBack As System.Windows.Forms.Button
    Public WithEvents flpTasks As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents cmdBook As System.Windows.Forms.Button
    Public WithEvents cmdCorrect As System.Windows.Forms.Button
    Public WithEvents cmdSolveChar As System.Windows.Forms.Button
    Public WithEvents cmdSolveWord As System.Windows.Forms.Button
    Public WithEvents cmdSolveAll As System.Windows.Forms.Button
    Public WithEvents cmdPause As System.Windows.Forms.Button
    Public WithEvents _cmdUserLevel_1 As System.Windows.Forms.Button
    Public WithEvents _cmdUserLevel_2 As System.Windows.Forms.Button
    Public WithEvents _cmdUserLevel_3 As System.Windows.Forms.Button
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents dlgSave As System.Windows.Forms.SaveFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mmuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSepRecent = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuSepExit = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuEditVoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuDict = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuUnit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSepTut = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuTutNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuTutUnit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuHelpContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuSepInfoFile = New System.Windows.Forms.ToolStripSeparator()
        Me.mmuInfoFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInfoAbbrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.mmuInfoMusic = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlFile = New System.Windows.Forms.Panel()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lstFile = New System.Windows.Forms.ListBox()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdOpenOther = New System.Windows.Forms.Button()
        Me.pnlCmdGen = New System.Windows.Forms.Panel()
        Me.cmdGenBack = New System.Windows.Forms.Button()
        Me.flpTasks = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdBook = New System.Windows.Forms.Button()
        Me.cmdCorrect = New System.Windows.Forms.Button()
        Me.cmdSolveChar = New System.Windows.Forms.Button()
        Me.cmdSolveWord = New System.Windows.Forms.Button()
        Me.cmdSolveAll = New System.Windows.Forms.Button()
        Me.cmdPause = New System.Windows.Forms.Button()
        Me._cmdUserLevel_1 = New System.Windows.Forms.Button()
        Me._cmdUserLevel_2 = New System.Windows.Forms.Button()
        Me._cmdUserLevel_3 = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.mnuMain.SuspendLayout()
        Me.pnlFile.SuspendLayout()
        Me.pnlCmdGen.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuFile, Me.mmuEdit, Me.mmuUnit, Me.mmuInfo})
        Me.mnuMain.Name = "mnuMain"
        '
        'mmuFile
        '
        Me.mmuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuOpen, Me.mmuClose, Me.mmuSepRecent, Me.mmuSepExit, Me.mmuExit})
        Me.mmuFile.Name = "mmuFile"
        Me.mmuFile.Text = "&Datei§§"
        Me.mmuOpen.Name = "mmuOpen"
        Me.mmuOpen.Text = "Ö&ffnen ...§§"
        Me.mmuClose.Name = "mmuClose"
        Me.mmuClose.Text = "S&chließen§§"
        Me.mmuSepRecent.Name = "mmuSepRecent"
        Me.mmuSepExit.Name = "mmuSepExit"
        Me.mmuExit.Name = "mmuExit"
        Me.mmuExit.Text = "&Beenden§§"
        '
        'mmuEdit
        '
        Me.mmuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuEditVoc, Me.mmuDict})
        Me.mmuEdit.Name = "mmuEdit"
        Me.mmuEdit.Text = "&Bearbeiten§§"
        Me.mmuEditVoc.Name = "mmuEditVoc"
        Me.mmuEditVoc.Text = "&Vokabeln bearbeiten§§"
        Me.mmuDict.Name = "mmuDict"
        Me.mmuDict.Text = "&Wörterbuch§§"
        '
        'mmuUnit
        '
        Me.mmuUnit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuSepTut, Me.mmuTutNew, Me.mmuTutUnit})
        Me.mmuUnit.Name = "mmuUnit"
        Me.mmuUnit.Text = "&Lektion§§"
        Me.mmuSepTut.Name = "mmuSepTut"
        Me.mmuTutNew.Name = "mmuTutNew"
        Me.mmuTutNew.Text = "Neues &Tutorium ...§§"
        Me.mmuTutUnit.Name = "mmuTutUnit"
        Me.mmuTutUnit.Text = "Tutoriums-&Lektion§§"
        '
        'mmuInfo
        '
        Me.mmuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmuHelpContents, Me.mmuHelpIndex, Me.mmuHelpContext, Me.mmuSepInfoFile, Me.mmuInfoFile, Me.mmuInfoAbbrev, Me.mmuInfoMusic})
        Me.mmuInfo.Name = "mmuInfo"
        Me.mmuInfo.Text = "&Hilfe§§"
        Me.mmuHelpContents.Name = "mmuHelpContents"
        Me.mmuHelpContents.Text = "&Inhalt§§"
        Me.mmuHelpIndex.Name = "mmuHelpIndex"
        Me.mmuHelpIndex.Text = "In&dex§§"
        Me.mmuHelpContext.Name = "mmuHelpContext"
        Me.mmuHelpContext.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mmuHelpContext.Text = "&Hilfe zu diesem Fenster§§"
        Me.mmuSepInfoFile.Name = "mmuSepInfoFile"
        Me.mmuInfoFile.Name = "mmuInfoFile"
        Me.mmuInfoFile.Text = "Info zur &Vokabeldatei§§"
        Me.mmuInfoAbbrev.Name = "mmuInfoAbbrev"
        Me.mmuInfoAbbrev.Text = "&Abkürzungen§§"
        Me.mmuInfoMusic.Name = "mmuInfoMusic"
        Me.mmuInfoMusic.Text = "&Musik§§"
        '
        'pnlFile
        '
        Me.pnlFile.Controls.Add(Me.lstFile)
        Me.pnlFile.Controls.Add(Me.lblFile)
        Me.pnlFile.Controls.Add(Me.cmdOpen)
        Me.pnlFile.Controls.Add(Me.cmdOpenOther)
        Me.pnlFile.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlFile.Name = "pnlFile"
        Me.pnlFile.Size = New System.Drawing.Size(320, 400)
        Me.lblFile.Location = New System.Drawing.Point(8, 8)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(300, 18)
        Me.lblFile.Text = "Vokabeldatei wählen:§§"
        Me.lstFile.Location = New System.Drawing.Point(8, 30)
        Me.lstFile.Name = "lstFile"
        Me.lstFile.Size = New System.Drawing.Size(300, 290)
        Me.lstFile.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdOpen.Location = New System.Drawing.Point(8, 330)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(146, 25)
        Me.cmdOpen.Text = "Ö&ffnen§§"
        Me.cmdOpen.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.cmdOpenOther.Location = New System.Drawing.Point(162, 330)
        Me.cmdOpenOther.Name = "cmdOpenOther"
        Me.cmdOpenOther.Size = New System.Drawing.Size(146, 25)
        Me.cmdOpenOther.Text = "&Andere Datei ...§§"
        Me.cmdOpenOther.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        '
        'pnlCmdGen
        '
        Me.pnlCmdGen.Controls.Add(Me.flpTasks)
        Me.pnlCmdGen.Controls.Add(Me.cmdGenBack)
        Me.pnlCmdGen.Controls.Add(Me.cmdBook)
        Me.pnlCmdGen.Controls.Add(Me.cmdCorrect)
        Me.pnlCmdGen.Controls.Add(Me.cmdSolveChar)
        Me.pnlCmdGen.Controls.Add(Me.cmdSolveWord)
        Me.pnlCmdGen.Controls.Add(Me.cmdSolveAll)
        Me.pnlCmdGen.Controls.Add(Me.cmdPause)
        Me.pnlCmdGen.Controls.Add(Me._cmdUserLevel_1)
        Me.pnlCmdGen.Controls.Add(Me._cmdUserLevel_2)
        Me.pnlCmdGen.Controls.Add(Me._cmdUserLevel_3)
        Me.pnlCmdGen.Controls.Add(Me.lblStatus)
        Me.pnlCmdGen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCmdGen.Name = "pnlCmdGen"
        Me.pnlCmdGen.Size = New System.Drawing.Size(900, 84)
        Me.cmdGenBack.Location = New System.Drawing.Point(4, 4)
        Me.cmdGenBack.Name = "cmdGenBack"
        Me.cmdGenBack.Size = New System.Drawing.Size(90, 50)
        Me.cmdGenBack.Text = "&Zurück§§"
        Me.flpTasks.Location = New System.Drawing.Point(98, 2)
        Me.flpTasks.Name = "flpTasks"
        Me.flpTasks.Size = New System.Drawing.Size(600, 56)
        Me.flpTasks.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdBook.Location = New System.Drawing.Point(702, 4)
        Me.cmdBook.Name = "cmdBook"
        Me.cmdBook.Size = New System.Drawing.Size(90, 24)
        Me.cmdBook.Text = "Lese&zeichen§§"
        Me.cmdBook.Visible = False
        Me.cmdBook.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdCorrect.Location = New System.Drawing.Point(702, 30)
        Me.cmdCorrect.Name = "cmdCorrect"
        Me.cmdCorrect.Size = New System.Drawing.Size(90, 24)
        Me.cmdCorrect.Text = "&Korrigieren§§"
        Me.cmdCorrect.Visible = False
        Me.cmdCorrect.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdSolveChar.Location = New System.Drawing.Point(606, 4)
        Me.cmdSolveChar.Name = "cmdSolveChar"
        Me.cmdSolveChar.Size = New System.Drawing.Size(90, 24)
        Me.cmdSolveChar.Text = "&Buchstabe§§"
        Me.cmdSolveChar.Visible = False
        Me.cmdSolveChar.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdSolveWord.Location = New System.Drawing.Point(606, 30)
        Me.cmdSolveWord.Name = "cmdSolveWord"
        Me.cmdSolveWord.Size = New System.Drawing.Size(90, 24)
        Me.cmdSolveWord.Text = "&Wort§§"
        Me.cmdSolveWord.Visible = False
        Me.cmdSolveWord.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdSolveAll.Location = New System.Drawing.Point(702, 4)
        Me.cmdSolveAll.Name = "cmdSolveAll"
        Me.cmdSolveAll.Size = New System.Drawing.Size(90, 24)
        Me.cmdSolveAll.Text = "&Auflösen§§"
        Me.cmdSolveAll.Visible = False
        Me.cmdSolveAll.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdPause.Location = New System.Drawing.Point(606, 4)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(90, 24)
        Me.cmdPause.Text = "&Pause§§"
        Me.cmdPause.Visible = False
        Me.cmdPause.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me._cmdUserLevel_1.Location = New System.Drawing.Point(800, 4)
        Me._cmdUserLevel_1.Name = "_cmdUserLevel_1"
        Me._cmdUserLevel_1.Size = New System.Drawing.Size(30, 24)
        Me._cmdUserLevel_1.Text = "1"
        Me._cmdUserLevel_1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me._cmdUserLevel_2.Location = New System.Drawing.Point(832, 4)
        Me._cmdUserLevel_2.Name = "_cmdUserLevel_2"
        Me._cmdUserLevel_2.Size = New System.Drawing.Size(30, 24)
        Me._cmdUserLevel_2.Text = "2"
        Me._cmdUserLevel_2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me._cmdUserLevel_3.Location = New System.Drawing.Point(864, 4)
        Me._cmdUserLevel_3.Name = "_cmdUserLevel_3"
        Me._cmdUserLevel_3.Size = New System.Drawing.Size(30, 24)
        Me._cmdUserLevel_3.Text = "3"
        Me._cmdUserLevel_3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblStatus.AutoEllipsis = True
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(900, 20)
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'dlgOpen
        '
        Me.dlgOpen.Title = "Vokabeldatei öffnen§§"
        '
        'frmFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 880)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.Add(Me.pnlFile)
        Me.Controls.Add(Me.pnlCmdGen)
        Me.Controls.Add(Me.mnuMain)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmFrame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vokabeltrainer"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.pnlFile.ResumeLayout(False)
        Me.pnlCmdGen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
