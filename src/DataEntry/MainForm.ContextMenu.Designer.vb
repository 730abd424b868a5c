Namespace DataEntry
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 清空ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
