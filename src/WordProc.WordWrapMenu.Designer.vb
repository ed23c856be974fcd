Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DblSpaceWwToSingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PWwToSingleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
