Namespace App.Forms7
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents field below stays Nothing until InitializeComponent runs, so any setup that
    ''' reads them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally makes sure the base Form still frees its handle and child controls even if
        ' releasing _resource throws.
        Try
            ' e is the disposing flag. When it is False the call comes from the finalizer, and
            ' other managed objects may already be finalized, so _resource is released only when e
            ' is True.
            If e AndAlso Not (_resource Is Nothing) Then
                _resource.Dispose()
            End If
        Finally
            ' The same flag is passed on so the base class applies the same managed or unmanaged
            ' split.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _resource As Object

    'BackgroundWorker2
    Friend WithEvents _secondaryWorker As System.ComponentModel.BackgroundWorker
    '删除ToolStripMenuItem
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteSeparator As System.Windows.Forms.ToolStripSeparator
    '修改ToolStripMenuItem
    Friend WithEvents _modifyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _modifySeparator As System.Windows.Forms.ToolStripSeparator
    'ContextMenuStrip2
    Friend WithEvents _listContextMenu As System.Windows.Forms.ContextMenuStrip
    '添加ToolStripMenuItem
    Friend WithEvents _addMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A BackgroundWorker's DoWork runs off the UI thread, so this form's controls should only be
    ''' touched from ProgressChanged or RunWorkerCompleted, which run on the thread that called
    ''' RunWorkerAsync.
    ''' </summary>
    Friend WithEvents _primaryWorker As System.ComponentModel.BackgroundWorker
    '刷新ToolStripMenuItem
    Friend WithEvents _refreshMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _refreshSeparator As System.Windows.Forms.ToolStripSeparator
    '删除采购单ToolStripMenuItem
    Friend WithEvents _deleteOrderMenuItem As System.Windows.Forms.ToolStripMenuItem
    'ContextMenuStrip1
    Friend WithEvents _orderContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _secondColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents _firstColumnHeader As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Handles clauses on a WithEvents field attach when the field is assigned, and they move to
    ''' any new control assigned to it later.
    ''' </summary>
    Friend WithEvents _orderListView As System.Windows.Forms.ListView
    '
    'Panel1
    '
    Friend WithEvents _topPanel As System.Windows.Forms.Panel
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _button3 As System.Windows.Forms.Button
    Friend WithEvents _button2 As System.Windows.Forms.Button
    Friend WithEvents _button1 As System.Windows.Forms.Button
    '
    'Label4
    '
    Friend WithEvents _label4 As System.Windows.Forms.Label
    '
    'MtSplitter1
    '
    Friend WithEvents _splitterOne As Global.LayoutHosts.Splitter3D
    '
    'Panel2
    '
    Friend WithEvents _panel2 As System.Windows.Forms.Panel
    '
    'MyTextBox8
    '
    Friend WithEvents _textBox8 As Global.App.Controls3.CustomTextBox
    '
    'Label8
    '
    Friend WithEvents _label8 As System.Windows.Forms.Label
    '
    'MyTextBox7
    '
    Friend WithEvents _textBox7 As Global.App.Controls3.CustomTextBox
    '
    'Label7
    '
    Friend WithEvents _label7 As System.Windows.Forms.Label
    '
    'MyTextBox6
    '
    Friend WithEvents _textBox6 As Global.App.Controls3.CustomTextBox
    '
    'Label6
    '
    Friend WithEvents _label6 As System.Windows.Forms.Label
    '
    'MyTextBox5
    '
    Friend WithEvents _textBox5 As Global.App.Controls3.CustomTextBox
    '
    'Label5
    '
    Friend WithEvents _label5 As System.Windows.Forms.Label
    '
    'MyTextBox3
    '
    Friend WithEvents _textBox3 As Global.App.Controls3.CustomTextBox
    '
    'Label3
    '
    Friend WithEvents _label3 As System.Windows.Forms.Label
    '
    'MyTextBox2
    '
    Friend WithEvents _textBox2 As Global.App.Controls3.CustomTextBox
    '
    'Label2
    '
    Friend WithEvents _label2 As System.Windows.Forms.Label
    '
    'MyTextBox1
    '
    Friend WithEvents _textBox1 As Global.App.Controls3.CustomTextBox
    '
    'Label1
    '
    Friend WithEvents _label1 As System.Windows.Forms.Label
    '
    'MtSplitter2
    '
    Friend WithEvents _splitterTwo As Global.LayoutHosts.Splitter3D
    '
    'Panel4
    '
    Friend WithEvents _panel4 As System.Windows.Forms.Panel
    '
    'MyProgress1
    '
    Friend WithEvents _progressBar As Global.ProgressWidgets.ProgressView
    '
    'DataGridView1
    '
    Friend WithEvents _orderGridView As System.Windows.Forms.DataGridView

    Private _stateToken As Object
    Private _isReady As Boolean
    Private _cachedValue As Object
    Private _isLoaded As Boolean
    Private _statusText As Object = ""

End Class
End Namespace
