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
        ' releasing components throws.
        Try
            ' e is the disposing flag. When it is False the call comes from the finalizer, and
            ' other managed objects may already be finalized, so components is released only when e
            ' is True.
            If e AndAlso Not (components Is Nothing) Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on so the base class applies the same managed or unmanaged
            ' split.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MyTextBox7 As App.Controls3.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As App.Controls3.CustomTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MtSplitter2 As LayoutHosts.Splitter3D
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents MyProgress1 As ProgressWidgets.ProgressView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    Private _stateToken As Object
    Private _isReady As Boolean
    Private _cachedValue As Object
    Private _isLoaded As Boolean
    Private _statusText As Object = ""

End Class
End Namespace
