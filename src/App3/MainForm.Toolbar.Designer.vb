Namespace App3
    Partial Class BSForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents upgradeMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents imageButton3 As ImageButtons.ImageButton
        Friend WithEvents imageButton4 As ImageButtons.ImageButton
        Friend WithEvents toolbarSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents toolbarButton2 As System.Windows.Forms.ToolStripButton
        Friend WithEvents toolbarSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents toolbarButton3 As System.Windows.Forms.ToolStripButton
        Friend WithEvents databaseMaintenanceMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents customerSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents supplierSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents productInfoSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents printTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents storeInfoSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents purchaseManagementMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents newPurchaseOrderMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents confirmPurchaseMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents newReturnOrderMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents confirmReturnMenuItem As System.Windows.Forms.ToolStripMenuItem
    End Class
End Namespace
