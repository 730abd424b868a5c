Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Drawing.Design


Imports System.ServiceModel
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Namespace DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private components As Object
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents toolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MtSplitter1 As LayoutHosts.Splitter3D
    Friend WithEvents splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents panel3 As System.Windows.Forms.Panel
    Friend WithEvents panel7 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox1 As App.Controls3.CustomTextBox
    Friend WithEvents splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents panel2 As System.Windows.Forms.Panel
    Friend WithEvents pngButton1 As ImageButtons.ImageButton
    Friend WithEvents MyComboBox1 As ComboWidgets.SearchComboBox
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents myTextBox5 As App.Controls3.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents myTextBox3 As App.Controls3.CustomTextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As App.Controls3.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MtSplitter2 As LayoutHosts.Splitter3D
    Friend WithEvents panel4 As System.Windows.Forms.Panel
    Friend WithEvents label16 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    Private selectedItem As Object
    Private isDirty As Boolean
    Private rowCount As Long = 0L
    Private subtotal As Double = 0
    Private TotalCost As Double = 0
    Private totalPrice As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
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
