' Sets up the main form: the constructor runs a shared startup step and registers the instance
' before building its controls, and a click on CrystalButton1 opens a modal StartupDialog.
Imports Host
Imports Resources2
Imports App.Dialogs
Imports System.Data.SqlClient

Namespace MainUi
Partial Class MainForm

    Public Sub New()
        ' Runs before InitializeComponent, so it finishes before any control of this form exists.
        RunStartup()
        RegisterForm(Me)
        InitializeComponent()
    End Sub

    Private Sub CrystalButton1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalButton1.Load

    End Sub
    Private Sub CrystalButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
        ' Using disposes the dialog once it closes, whatever result ShowDialog returns.
        Using st As New StartupDialog(ResourceStrings.ahak(37484), ResourceStrings.ahak(12258))
            If st.ShowDialog() = Windows.Forms.DialogResult.OK Then

            End If
        End Using
    End Sub

    Private Sub Frm系统单据模板设置_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Being Shared, it needs no instance; the constructor calls it once for each form created.
    ''' </summary>
    Friend Shared Sub RunStartup()
        StartupHelper.ahcu()
    End Sub
End Class
End Namespace
