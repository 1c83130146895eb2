Partial Class frmDBEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents rtfVok_2_1 As System.Windows.Forms.RichTextBox
    Friend WithEvents rtfAdd_1_1 As System.Windows.Forms.RichTextBox

    Friend WithEvents dgvVoc As System.Windows.Forms.DataGridView

    Friend WithEvents dgvCat_1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCat_2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCat_3 As System.Windows.Forms.DataGridView

    Friend WithEvents mnsMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mmuStructure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuEditEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSelStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepChange As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuTwins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepOK As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuOK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepZHebrew As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuZWav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuZSHebrewToBwHebb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuZSGreekToBwGrkl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepZKeyInfo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mmuZKeyInfoRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuZKeyInfoWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuZFreq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmuSepZWords As System.Windows.Forms.ToolStripSeparator
End Class
