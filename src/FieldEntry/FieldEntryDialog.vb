Namespace FieldEntry
Class FieldEntryDialog
    Private Datas As bm.WorkerResult
    Private MainWindow As App.Forms2.MainForm
    Private ProgressValue As Integer

    ''' <summary>
    ''' Datas must be set before the form loads, because 赋值 reads its fields directly and fails on
    ''' Nothing.
    ''' </summary>
    Private Sub SimpleForm_FormBorderStyle(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BorderStyle = FormBorderStyle.FixedSingle
        赋值(Datas)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub 赋值(ByVal data As bm.WorkerResult)
        Me.MyTextBox1.Text = data.gya
        Me.MyTextBox2.Text = data.gyb
        Me.MyTextBox3.Text = data.gyc
        Me.MyTextBox4.Text = data.gyd
        Me.MyTextBox5.Text = data.gye
        ' Box numbers don't follow field order here: gyf fills MyTextBox7 and gyg fills
        ' MyTextBox6.
        Me.MyTextBox7.Text = CStr(data.gyf)
        Me.MyTextBox6.Text = data.gyg
        Me.MyTextBox8.Text = CStr(data.gyh)
        Me.MyTextBox9.Text = CStr(data.gyi)
        Me.MyTextBox10.Text = CStr(data.gyj)
        Me.MyTextBox11.Text = data.gyk
        Me.MyTextBox12.Text = data.gyl
        ' MyTextBox14 is hidden, yet still receives gym.
        Me.MyTextBox14.Text = data.gym
        Me.MyTextBox13.Text = CStr(data.gyn)
        Me.MyTextBox15.Text = data.gyo
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim confirm As New App.Dialogs.StartupDialog(hh.ResourceStrings.ahak(33514), hh.ResourceStrings.ahak(12258))
        If confirm.ShowDialog() = DialogResult.OK Then
            ' Only a True result updates the main window and closes; on failure the dialog stays
            ' open, so the action can be run again.
            If DataAccess6.AccessDataGateway.ExecuteStatement(Datas.gxz.ToString()) Then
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
