Namespace App.Import
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Partial Class BarCodePrintForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Dim _importBuffer As App.AppStartup.WindowLayout

    ''' <summary>
    ''' This initializer runs before the constructor body, so the import data exists before
    ''' InitializeComponent is called.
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
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            ' Only an explicit Dispose releases this object; when called from the finalizer (e is
            ' False) it is left alone, as other managed objects may already be finalized.
            If e AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form and its controls are still disposed even if
            ' releasing the pending resource throws.
            MyBase.Dispose(e)
        End Try
    End Sub

End Class
End Namespace
