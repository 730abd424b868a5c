Namespace App.Import
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Partial Class BarCodePrintForm
    Inherits System.Windows.Forms.Form

    Private _pendingResource As Object
    Friend WithEvents ListPanel As System.Windows.Forms.Panel
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoLabel10 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel9 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel8 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel7 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel6 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel11 As System.Windows.Forms.Label
    Friend WithEvents FirstOptionBox As System.Windows.Forms.CheckBox
    Friend WithEvents InfoLabel13 As System.Windows.Forms.Label
    Friend WithEvents SecondOptionBox As System.Windows.Forms.CheckBox
    Friend WithEvents BarCodePrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents ThirdOptionBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrimarySplitter As LayoutHosts.Splitter3D
    Friend WithEvents SecondarySplitter As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel3 As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel7 As System.Windows.Forms.Panel
    Friend WithEvents PrimaryTextInput As App.Controls3.CustomTextBox
    Friend WithEvents TertiarySplitter As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel6 As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents QuaternarySplitter As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel2 As System.Windows.Forms.Panel
    Friend WithEvents FifthTextInput As App.Controls3.CustomTextBox
    Friend WithEvents InfoLabel5 As System.Windows.Forms.Label
    Friend WithEvents ThirdTextInput As App.Controls3.CustomTextBox
    Friend WithEvents InfoLabel3 As System.Windows.Forms.Label
    Friend WithEvents SecondTextInput As App.Controls3.CustomTextBox
    Friend WithEvents InfoLabel1 As System.Windows.Forms.Label
    Friend WithEvents ContentPanel4 As System.Windows.Forms.Panel
    Friend WithEvents InfoLabel14 As System.Windows.Forms.Label
    Friend WithEvents ClosePrintButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel4 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents SecondaryMultiSplitter As LayoutHosts.Splitter3D
    Friend WithEvents ContentPanel5 As System.Windows.Forms.Panel
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents InfoLabel12 As System.Windows.Forms.Label

    Dim _importBuffer As App.AppStartup.WindowLayout

    ''' <summary>
    ''' This initializer runs before the constructor body, so the import data exists before
    ''' InitializeControls is called.
    ''' </summary>
    Private _importData As Object = New SideSingleTemplate.MDImportData()
    ''' <summary>
    ''' The running totals start at zero for each new form; units are whole counts, while amount,
    ''' discount and tax are Double.
    ''' </summary>
    Private TotalUnits As Long = 0
    Private TotalAmount As Double = 0
    Private DiscountAmount As Double = 0
    Private TaxAmount As Double = 0
    Private _currentSource As Object = ""

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeControls()

        ' 在 InitializeControls() 调用之后添加任何初始化。
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            ' Only an explicit Dispose releases this object; when called from the finalizer (e is
            ' False) it is left alone, as other managed objects may already be finalized.
            If e AndAlso _pendingResource IsNot Nothing Then
                ' The field is typed Object, so this Dispose call is resolved at run time against
                ' whatever object was stored.
                _pendingResource.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form and its controls are still disposed even if
            ' releasing the pending resource throws.
            MyBase.Dispose(e)
        End Try
    End Sub

End Class
End Namespace
