Namespace App3
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents 更新升级ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents BsImgButton3 As ImageButtons.ImageButton
        Friend WithEvents BsImgButton4 As ImageButtons.ImageButton
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
        Friend WithEvents 数据库维护ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 客户设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 供货商设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 商品信息设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 打印模板ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 本店信息设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 进货管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 新建采购单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 确认采购ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 新建退货单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 确认退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    End Class
End Namespace
