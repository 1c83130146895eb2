Partial Class frmConnect
    Inherits System.Windows.Forms.Form

    Friend WithEvents mmuHelpContext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuHelpIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepInfoFile As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuInfoFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfoAbbrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfoMusic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtfDisplay As System.Windows.Forms.RichTextBox
End Class
