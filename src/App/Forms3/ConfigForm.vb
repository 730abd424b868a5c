Imports System.ComponentModel

Namespace App.Forms3
Partial Friend Class ConfigForm
    Inherits ae.BaseForm

    Public Sub New(ByVal record As bm.WorkerResult)
        InitializeComponent()
        _loadingState = record
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        FormBorderStyle = FormBorderStyle.FixedSingle

        ApplySettings(_loadingState)
        ' Each array holds one element, so UBound is 0 and the completion loops add nothing until
        ' these are replaced with longer arrays.
        _itemsBuffer = New String(0) {}
        _cachedValue = New String(0) {}
        _pendingValue = New String(0) {}
        _keyNames = New String(0) {}
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so it is started only when idle.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub ApplySettings(r As bm.WorkerResult)
        MyTextBox1.Text = r.Key1
        MyTextBox2.Text = r.Key2
        MyTextBox3.Text = r.Key3
        MyTextBox4.Text = r.Key4
        MyTextBox5.Text = r.Key5
        MyTextBox7.Text = r.Amount1
        MyTextBox6.Text = r.Key6
        MyTextBox8.Text = r.Amount2
        MyTextBox9.Text = r.Amount3
        MyTextBox10.Text = r.Amount4
        MyTextBox11.Text = r.Key1
        MyTextBox12.Text = r.Key2
        MyComboBox1.Text = r.Key3
        MyComboBox2.Text = r.Key4
        MyComboBox3.Text = r.Key5
        ' Setting this text raises OnComboBox4Changed, which sets Label26 and calls
        ' RefreshTargetFigures during load.
        MyComboBox4.Text = r.Key6
        Label25.Text = r.Key6
        Label26.Text = r.Key6
    End Sub

    Private Sub OnTextBox18Changed(sender As Object, e As EventArgs) Handles MyTextBox18.TextChanged
        ' MyTextBox13 mirrors MyTextBox18 on every edit.
        MyTextBox13.Text = MyTextBox18.Text

    End Sub

    Private Sub OnComboBox4Changed(sender As Object, e As EventArgs) Handles MyComboBox4.TextChanged
        Label26.Text = MyComboBox4.Text
        RefreshTargetFigures()
    End Sub

    ''' <summary>
    ''' Reads the four lists the combos offer, keyed by the record's first two keys.
    ''' </summary>
    Private Sub OnBackgroundWorkerDoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        _hasSelection = Tokens.DataAccess15.TryReadRecordPair(_itemsBuffer, MyTextBox11.Text, MyTextBox12.Text)
        _isBusy = Tokens.DataAccess15.TryReadNamedRecord(_cachedValue, MyTextBox11.Text, MyTextBox12.Text)
        _isEnabled = Tokens.DataAccess15.TryReadSequence(_pendingValue, MyTextBox11.Text, MyTextBox12.Text)
        _isDirty = Tokens.DataAccess15.TryReadBatch(_keyNames, MyTextBox11.Text, MyTextBox12.Text)
    End Sub

    Private Sub OnBackgroundWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The list is cleared before filling, so a repeated run replaces the items rather than
        ' appending.
        MyComboBox1.Items.Clear()
        If _hasSelection Then
            ' Starts at 1, so element 0 is never added to the list.
            For i As Long = 1 To UBound(_itemsBuffer)
                ' Lets the form repaint and handle input while items are added.
                Application.DoEvents()
                MyComboBox1.Items.Add(DirectCast(_itemsBuffer, Object())(i))
            Next
        End If

        MyComboBox2.Items.Clear()
        If _isBusy Then
            For i As Long = 1 To UBound(_cachedValue)
                Application.DoEvents()
                MyComboBox2.Items.Add(DirectCast(_cachedValue, Object())(i))
            Next
        End If

        MyComboBox3.Items.Clear()
        If _isEnabled Then
            For i As Long = 1 To UBound(_pendingValue)
                Application.DoEvents()
                MyComboBox3.Items.Add(DirectCast(_pendingValue, Object())(i))
            Next
        End If

        MyComboBox4.Items.Clear()
        If _isDirty Then
            For i As Long = 1 To UBound(_keyNames)
                Application.DoEvents()
                MyComboBox4.Items.Add(DirectCast(_keyNames, Object())(i))
            Next
        End If

        ' Set before RefreshTargetFigures so that call sees the lists as filled.
        _listsLoaded = True
        RefreshTargetFigures()
    End Sub

End Class
End Namespace
