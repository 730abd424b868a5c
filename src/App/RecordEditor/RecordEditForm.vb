' On load, the form fixes its border and passes its stored record to ShowDetails, which copies the
' record's fields into text boxes; the button closes the form.
Namespace App.RecordEditor
Friend Class RecordEditForm

    Dim deliveryData As Object
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub RecordEditForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' deliveryData is declared As Object, so it is converted to bm.WorkerResult at this call,
        ' and it must hold a record before the form loads.
        ShowDetails(deliveryData)
    End Sub
    Private Sub ShowDetails(record As bm.WorkerResult)
        MyTextBox1.Text = record.Field1
        MyTextBox2.Text = record.Field2
        MyTextBox3.Text = record.Field3
        MyTextBox4.Text = record.Field4
        MyTextBox5.Text = record.Field5
        ' Box numbers swap here and at Field13/Field14.
        MyTextBox7.Text = CStr(record.Field6)
        MyTextBox6.Text = record.Field7
        MyTextBox8.Text = CStr(record.Field8)
        MyTextBox9.Text = CStr(record.Field9)
        MyTextBox10.Text = CStr(record.Field10)
        MyTextBox11.Text = record.Field11
        MyTextBox12.Text = record.Field12
        MyTextBox14.Text = record.Field13
        MyTextBox13.Text = CStr(record.Field14)
        MyTextBox15.Text = record.Field15

    End Sub

End Class
End Namespace
