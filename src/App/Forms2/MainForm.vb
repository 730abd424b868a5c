Namespace App.Forms2
Partial Class MainForm

    ''' <summary>
    ''' Removes a grid row whose stock record the details dialog (FieldEntry.FieldEntryDialog) has
    ''' deleted, and shows the new row count.
    ''' </summary>
    Public Sub ise(ByVal index As Integer)
        DataGridView1.Rows.RemoveAt(index)
        Label12.Text = CStr(DataGridView1.Rows.Count)
    End Sub

    Private Sub OnQueryClicked(sender As Object, e As EventArgs) Handles Button1.Click
        If Not BackgroundWorker1.IsBusy Then
            MyProgress1.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub OnQueryDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        e.Result = DataAccess6.AccessDataGateway.LoadTable()
    End Sub

    Private Sub OnQueryCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        MyProgress1.Visible = False
        DataGridView1.DataSource = e.Result
        Label12.Text = CStr(DataGridView1.Rows.Count)
    End Sub

    ''' <summary>
    ''' The stock row under the current cell, read in the column order of the stock table.
    ''' </summary>
    Private Function CurrentRecord() As bm.WorkerResult
        Dim cells As DataGridViewCellCollection = DataGridView1.CurrentRow.Cells
        Dim r As New bm.WorkerResult()
        r.Id = CLng(Val(cells(0).Value))
        r.Key1 = CStr(cells(1).Value)
        r.Key2 = CStr(cells(2).Value)
        r.Key3 = CStr(cells(3).Value)
        r.Key4 = CStr(cells(4).Value)
        r.Key5 = CStr(cells(5).Value)
        r.Amount1 = Val(cells(6).Value)
        r.Key6 = CStr(cells(7).Value)
        r.Amount2 = Val(cells(8).Value)
        r.Amount3 = Val(cells(9).Value)
        r.Amount4 = Val(cells(10).Value)
        r.Text1 = CStr(cells(11).Value)
        r.Text2 = CStr(cells(12).Value)
        r.Text3 = CStr(cells(13).Value)
        r.Amount5 = Val(cells(14).Value)
        r.Text4 = CStr(cells(15).Value)
        Return r
    End Function

    Private Sub OnDetailsClicked(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If DataGridView1.CurrentRow IsNot Nothing Then
            Dim dialog As New FieldEntry.FieldEntryDialog(CurrentRecord(), Me, DataGridView1.CurrentRow.Index)
            dialog.ShowDialog()
        End If
    End Sub

    Private Sub OnSplitClicked(sender As Object, e As EventArgs) Handles SplitMenuItem.Click
        If DataGridView1.CurrentRow IsNot Nothing Then
            Dim dialog As New App.Forms3.ConfigForm(CurrentRecord())
            dialog.ShowDialog()
        End If
    End Sub

    Private Sub OnMergeClicked(sender As Object, e As EventArgs) Handles MergeMenuItem.Click
        If DataGridView1.CurrentRow IsNot Nothing Then
            Dim dialog As New App.Ui2.ConfigForm(CurrentRecord())
            dialog.ShowDialog()
        End If
    End Sub

End Class
End Namespace
