Namespace App3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 退货统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批发统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
