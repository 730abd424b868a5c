Namespace App3
Partial Class BSForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents purchaseOrderQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents returnOrderQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents salesManagementMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents retailMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents retailRecordsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newWholesaleOrderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents confirmWholesaleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wholesaleOrderQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inventoryManagementMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dataStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inventoryQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents productLossMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents productGainMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lossQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gainQueryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents salesStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents purchaseStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
