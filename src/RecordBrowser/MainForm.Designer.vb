Namespace RecordBrowser
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 修改ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 详细信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker6 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker7 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker8 As System.ComponentModel.BackgroundWorker
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cms_phparts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsPh_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPh_Delet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPh_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPh_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPh_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPh_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label8 As LayoutHosts.Splitter3D
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents lvwDanju As System.Windows.Forms.ListView
    Friend WithEvents ch0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Label2 As App.Controls3.CustomTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As ProgressWidgets.ProgressView
    Friend WithEvents Dashboard1 As App.Dashboard.DashboardControl
    Friend WithEvents Panel1 As LayoutHosts.Splitter3D
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As App.Controls3.CustomTextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.Label
    Friend WithEvents Label33 As App.Controls3.CustomTextBox
    Friend WithEvents Button6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As ComboWidgets.SearchComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
