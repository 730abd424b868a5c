Namespace App3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents purchaseOrderQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents returnOrderQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents salesManagementMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents retailMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents retailHistoryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newWholesaleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents confirmWholesaleMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wholesaleOrderQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inventoryManagementMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dataStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inventoryQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lossMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gainMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lossQueryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gainQueryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents salesStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents purchaseStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
