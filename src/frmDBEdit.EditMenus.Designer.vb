Partial Class frmDBEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents mmuZWordsRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuZWordsWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepZRigPuz As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuZInsertEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuZReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditPasteNoFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepEditEntry As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuEditAddEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditDeleteEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepEditLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuEditAddLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditRemoveLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepEditGap As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuEditAddGap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditRemoveGap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuCatEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuStyleEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepStyleEdit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuStyle_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuBookSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuBookClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepBook As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuBookPrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuBookNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepFontMap As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuFontMap_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtfAdd_2_1 As System.Windows.Forms.RichTextBox
End Class
