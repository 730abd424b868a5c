Namespace App2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DataImportForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _selectionState IsNot Nothing Then
                _selectionState.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _selectionState As Object

    Friend WithEvents _backgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _editMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _addMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _backgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _refreshMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _deleteOrderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _columnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _columnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _listView1 As System.Windows.Forms.ListView
    Friend WithEvents _panel1 As System.Windows.Forms.Panel
    Friend WithEvents _splitter1 As LayoutHosts.Splitter3D
    Friend WithEvents _panel2 As System.Windows.Forms.Panel
    Friend WithEvents _searchTextBox8 As App.Controls3.CustomTextBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _textBox7 As App.Controls3.CustomTextBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _textBox6 As App.Controls3.CustomTextBox
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _textBox5 As App.Controls3.CustomTextBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _textBox4 As App.Controls3.CustomTextBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _textBox3 As App.Controls3.CustomTextBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _textBox2 As App.Controls3.CustomTextBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _inputTextBox As App.Controls3.CustomTextBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _splitter2 As LayoutHosts.Splitter3D
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _countLabel As System.Windows.Forms.Label
    Friend WithEvents _button3 As System.Windows.Forms.Button
    Friend WithEvents _browseButton As System.Windows.Forms.Button
    Friend WithEvents _button1 As System.Windows.Forms.Button
    Friend WithEvents _detailPanel As System.Windows.Forms.Panel
    Friend WithEvents _progressBar As ProgressWidgets.ProgressView
    Friend WithEvents _dataGridView1 As System.Windows.Forms.DataGridView

    Private _importedItems As Object
    Private _isBusy As Boolean
    Private _rowData As Object
    Private _isFilterSaved As Boolean
    Private _savedSearchText As Object = ""
End Class
End Namespace
