' Shows one bm.WorkerResult's fields in text boxes and lets the user run a statement for that
' record after confirming. The constructor stores the record, the main form and an index. Load
' copies the fields into the boxes. Button2 asks for confirmation, then passes the record's Id to
' ExecuteStatement; on success it calls MainWindow.ise with the stored index and closes.
Namespace FieldEntry
Class FieldEntryDialog
    Private Datas As bm.WorkerResult
    Private MainWindow As App.Forms2.MainForm
    Private ProgressValue As Integer

    Public Sub New(data As bm.WorkerResult, mainWindow As App.Forms2.MainForm, index As Integer)
        InitializeComponent()
        Datas = data
        Me.MainWindow = mainWindow
        ' The index is used only when ExecuteStatement succeeds, as the argument to
        ' MainWindow.ise.
        ProgressValue = index
    End Sub

    Private Sub SimpleForm_FormBorderStyle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The boxes are filled here on Load, after InitializeComponent has created them.
        Me.BorderStyle = FormBorderStyle.FixedSingle
        赋值(Datas)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub 赋值(ByVal data As bm.WorkerResult)
        Me.MyTextBox1.Text = data.Key1
        Me.MyTextBox2.Text = data.Key2
        Me.MyTextBox3.Text = data.Key3
        Me.MyTextBox4.Text = data.Key4
        Me.MyTextBox5.Text = data.Key5
        ' Box numbers don't follow field order here: Amount1 fills MyTextBox7 and Key6 fills
        ' MyTextBox6.
        Me.MyTextBox7.Text = CStr(data.Amount1)
        Me.MyTextBox6.Text = data.Key6
        Me.MyTextBox8.Text = CStr(data.Amount2)
        Me.MyTextBox9.Text = CStr(data.Amount3)
        Me.MyTextBox10.Text = CStr(data.Amount4)
        Me.MyTextBox11.Text = data.Text1
        Me.MyTextBox12.Text = data.Text2
        ' MyTextBox14 is hidden, yet still receives Text3.
        Me.MyTextBox14.Text = data.Text3
        Me.MyTextBox13.Text = CStr(data.Amount5)
        Me.MyTextBox15.Text = data.Text4
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim confirm As New App.Dialogs.StartupDialog(hh.ResourceStrings.ahak(33514), hh.ResourceStrings.ahak(12258))
        If confirm.ShowDialog() = DialogResult.OK Then
            ' A False result leaves this dialog open, so the user can confirm again or close it
            ' with Button1.
            If DataAccess6.AccessDataGateway.ExecuteStatement(Datas.Id.ToString()) Then
                MainWindow.ise(ProgressValue)
                Dim done As New App.Ui.WelcomeDialog(hh.ResourceStrings.ahak(33532), hh.ResourceStrings.ahak(3964))
                done.ShowDialog()
                Me.Close()
            Else
                Dim failed As New App.Ui.WelcomeDialog(hh.ResourceStrings.ahak(33546), hh.ResourceStrings.ahak(3964))
                failed.ShowDialog()
            End If
        End If
    End Sub

End Class
End Namespace
