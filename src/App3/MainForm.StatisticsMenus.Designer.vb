Namespace App3
Partial Class BSForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents returnStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wholesaleStatisticsMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
