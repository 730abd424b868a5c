Namespace App3
Partial Class BSForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents NaviBar1 As BS.NavigationBar.NaviBar
    Friend WithEvents splitter As LayoutHosts.Splitter3D
    Friend WithEvents TabControl1 As TabControls.CustomTabControl
    Friend WithEvents refreshTimer As System.Windows.Forms.Timer
    Friend WithEvents statusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NaviBand1 As BS.NavigationBar.NaviBand
    Friend WithEvents systemSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents helpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents imageButton1 As ImageButtons.ImageButton
    Friend WithEvents imageButton2 As ImageButtons.ImageButton
    Friend WithEvents statusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents autoTimer As System.Windows.Forms.Timer
    Friend WithEvents worker As System.ComponentModel.BackgroundWorker
    Friend WithEvents aboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents renewalMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents changePasswordMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
