Namespace RecordBrowser
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private _items As Object
        Private _isLoading As Boolean
        Private _rowNames As Object
        Private _isDirty As Boolean
        Private _exportSource As Object

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
            My.Forms.BSForm.IsCartOpen = False
        End Sub

        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs)
            _items = New String(0) {}
            _rowNames = New String(0) {}

            ' Parenting the bar to the grid view draws it over the grid while data loads.
            LoadProgressBar.Parent = RecordGrid.GridView
            LoadWorker.WorkerReportsProgress = True
            LoadWorker.WorkerSupportsCancellation = True

            If Not LoadWorker.IsBusy Then
                LoadProgressBar.Value = 0
                LoadProgressBar.Text = hh.ResourceStrings.GetString(35604)
                LoadProgressBar.Refresh()
                LoadProgressBar.Visible = True
                LoadWorker.RunWorkerAsync()
            End If
        End Sub

        Private Sub HandleReset(ByVal sender As Object, ByVal e As System.EventArgs)
            LoadProgressBar.Refresh()
        End Sub

        Private Sub HandleLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim i As Long
            Dim upper As Long
            Dim item As System.Windows.Forms.ListViewItem
            Dim j As Long
            Dim nameUpper As Long

            RecordListView.Items.Clear()
            If _isLoading Then
                ' Index 0 is skipped: the arrays from HandleLoad hold one slot, so UBound is 0 and
                ' nothing is added until a filled array with entries from index 1 is stored.
                upper = UBound(_items, 1)
                For i = 1 To upper
                    ' Lets paint and input messages run between items, so a long list does not
                    ' freeze the form while it fills.
                    Application.DoEvents()
                    item = New System.Windows.Forms.ListViewItem(DirectCast(DirectCast(_items, Object())(i), String))
                    RecordListView.Items.Add(item)
                Next
            End If

            CategoryComboBox.Items.Clear()
            ' The combo box is cleared every time, but it is refilled only when _isDirty is set.
            If _isDirty Then
                nameUpper = UBound(_rowNames, 1)
                For j = 1 To nameUpper
                    Application.DoEvents()
                    CategoryComboBox.Items.Add(DirectCast(_rowNames, Object())(j))
                Next
            End If

            ' Hides the indicator shown in HandleLoad.
            LoadProgressBar.Visible = False
        End Sub

        Private Sub HandleTableChanged(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
            RecordGrid.GridView.DataSource = table
        End Sub

        Public Sub ApplyRecord(ByVal record As App.Settings.SessionDefaults)
            RefreshWorker.WorkerReportsProgress = True
            RefreshWorker.WorkerSupportsCancellation = True
            If Not RefreshWorker.IsBusy Then
                RefreshWorker.RunWorkerAsync()
            End If
        End Sub

        Private Sub HandleLoadWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' GetDataService runs on the worker thread; Invoke then blocks the worker until the
            ' grid is rebound on the UI thread, because the DataSource must be set from the thread
            ' that owns the grid. The single array element becomes the table argument.
            Invoke(New EventHandler(AddressOf HandleTableChanged), New Object() {GetDataService()})
        End Sub

        Private Sub HandleRemoveCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' Expects at least one row, since Rows(0) is read. RowCount - 1 is the last row; with
            ' 5 rows that is index 4, which is selected and scrolled into view.
            RecordGrid.GridView.ClearSelection()
            RecordGrid.GridView.Rows(0).Cells(0).Selected = False
            RecordGrid.GridView.Rows(RecordGrid.GridView.RowCount - 1).Selected = True
            RecordGrid.GridView.FirstDisplayedScrollingRowIndex = RecordGrid.GridView.RowCount - 1
        End Sub

        Private Function ReadRecord(ByVal index As Integer) As App.Settings.SessionDefaults
            Dim record As App.Settings.SessionDefaults
            record = New App.Settings.SessionDefaults()
            Try
                record.Locale = CStr(RecordGrid.GridView.Rows(index).Cells(0).Value)
                record.Currency = CStr(RecordGrid.GridView.Rows(index).Cells(1).Value)
                record.TimeZone = CStr(RecordGrid.GridView.Rows(index).Cells(2).Value)
                record.Language = CStr(RecordGrid.GridView.Rows(index).Cells(3).Value)
                record.Encoding = CStr(RecordGrid.GridView.Rows(index).Cells(4).Value)
                record.Culture = CStr(RecordGrid.GridView.Rows(index).Cells(5).Value)
                record.Opacity = CDbl(RecordGrid.GridView.Rows(index).Cells(6).Value)
                record.Scale = CDbl(RecordGrid.GridView.Rows(index).Cells(7).Value)
                record.Volume = CDbl(RecordGrid.GridView.Rows(index).Cells(8).Value)
                record.Theme = CStr(RecordGrid.GridView.Rows(index).Cells(9).Value)
                record.Region = CStr(RecordGrid.GridView.Rows(index).Cells(10).Value)
                record.Brightness = CDbl(RecordGrid.GridView.Rows(index).Cells(11).Value)
                record.Token = CStr(RecordGrid.GridView.Rows(index).Cells(12).Value)
                record.Remark = CStr(RecordGrid.GridView.Rows(index).Cells(13).Value)
                ' Going through Double lets text such as "3.0" convert. CLng then rounds half to
                ' even, so "2.5" gives 2 and "3.5" gives 4.
                record.Revision = CLng(CDbl(RecordGrid.GridView.Rows(index).Cells(14).Value))
            Catch ex As Exception
            End Try
            Return record
        End Function

        ''' <summary>
        ''' Column order 0 to 14 must match ReadRecord. Numbers are written with the current
        ''' culture, and CDbl reads them back with that same culture; for example, 0.5 is stored as
        ''' "0,5" under a comma-decimal culture.
        ''' </summary>
        Private Sub WriteRecord(ByVal index As Integer, ByVal record As App.Settings.SessionDefaults)
            RecordGrid.GridView.Rows(index).Cells(0).Value = record.Locale
            RecordGrid.GridView.Rows(index).Cells(1).Value = record.Currency
            RecordGrid.GridView.Rows(index).Cells(2).Value = record.TimeZone
            RecordGrid.GridView.Rows(index).Cells(3).Value = record.Language
            RecordGrid.GridView.Rows(index).Cells(4).Value = record.Encoding
            RecordGrid.GridView.Rows(index).Cells(5).Value = record.Culture
            RecordGrid.GridView.Rows(index).Cells(6).Value = record.Opacity.ToString()
            RecordGrid.GridView.Rows(index).Cells(7).Value = record.Scale.ToString()
            RecordGrid.GridView.Rows(index).Cells(8).Value = record.Volume.ToString()
            RecordGrid.GridView.Rows(index).Cells(9).Value = record.Theme
            RecordGrid.GridView.Rows(index).Cells(10).Value = record.Region
            RecordGrid.GridView.Rows(index).Cells(11).Value = record.Brightness.ToString()
            RecordGrid.GridView.Rows(index).Cells(12).Value = record.Token
            RecordGrid.GridView.Rows(index).Cells(13).Value = record.Remark
            RecordGrid.GridView.Rows(index).Cells(14).Value = record.Revision.ToString()
        End Sub

        ''' <summary>
        ''' Takes the record first and the index second, the reverse of WriteRecord.
        ''' </summary>
        Public Sub UpdateRecord(ByVal record As App.Settings.SessionDefaults, ByVal index As Integer)
            WriteRecord(index, record)
        End Sub

        Public Sub SetCurrentIndex(ByVal index As Integer)
            ' Rows below the removed one shift up by one, so indexes held by open dialogs may then
            ' point at a different row.
            RecordGrid.GridView.Rows.RemoveAt(index)
        End Sub

        Private Sub HandleEditClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Stays -1 when there is no current cell; ReadRecord then yields an empty Locale and
            ' the message dialog is shown instead.
            Dim rowIndex As Integer = -1
            If RecordGrid.GridView.CurrentCell IsNot Nothing Then
                rowIndex = RecordGrid.GridView.CurrentCell.RowIndex
            End If
            Dim record As New App.Settings.SessionDefaults()
            record = ReadRecord(rowIndex)
            ' In Visual Basic a Nothing string equals "", so an unread Locale also takes the
            ' message branch.
            If record.Locale <> "" Then
                Dim form As New fm.EditForm(Me, record, rowIndex)
                form.ShowDialog()
            Else
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(35660), hh.ResourceStrings.GetString(3964))
                dialog.ShowDialog()
            End If
        End Sub

        Private Sub HandleNewClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim form As New App.Ui3.MainForm(Me)
            form.ShowDialog()
        End Sub

        Private Sub HandleDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim rowIndex As Integer = -1
            If RecordGrid.GridView.CurrentCell IsNot Nothing Then
                rowIndex = RecordGrid.GridView.CurrentCell.RowIndex
            End If
            Dim record As New App.Settings.SessionDefaults()
            record = ReadRecord(rowIndex)
            If record.Locale <> "" Then
                Dim form As New fh.DetailsForm(Me, record, rowIndex)
                form.ShowDialog()
            Else
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(58008), hh.ResourceStrings.GetString(3964))
                dialog.ShowDialog()
            End If
        End Sub

        Private Sub HandleOpenClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim rowIndex As Integer = -1
            If RecordGrid.GridView.CurrentCell IsNot Nothing Then
                rowIndex = RecordGrid.GridView.CurrentCell.RowIndex
            End If
            Dim record As New App.Settings.SessionDefaults()
            record = ReadRecord(rowIndex)
            If record.Locale <> "" Then
                Dim form As New fi.DataEntryForm(Me, record, rowIndex)
                form.ShowDialog()
            Else
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(35686), hh.ResourceStrings.GetString(3964))
                dialog.ShowDialog()
            End If
        End Sub

        Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            ' Enter with non-blank text searches. Enter on blank text reloads the full list
            ' through FillWorker.
            If e.KeyChar = ControlChars.Cr Then
                If Trim(SearchTextBox.Text) <> "" Then
                    SearchWorker.WorkerReportsProgress = True
                    SearchWorker.WorkerSupportsCancellation = True
                    ' A second Enter while a search runs is ignored, not queued.
                    If Not SearchWorker.IsBusy Then
                        SearchWorker.RunWorkerAsync()
                    End If
                Else
                    FillWorker.WorkerReportsProgress = True
                    FillWorker.WorkerSupportsCancellation = True
                    If Not FillWorker.IsBusy Then
                        FillWorker.RunWorkerAsync()
                    End If
                End If
                ' Stops the Enter key from reaching the text box.
                e.Handled = True
            End If
        End Sub

        Private Sub HandleFillCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim i As Long
            Dim upper As Long
            Dim item As System.Windows.Forms.ListViewItem

            RecordListView.Items.Clear()
            If _isLoading Then
                upper = UBound(_items, 1)
                For i = 1 To upper
                    Application.DoEvents()
                    item = New System.Windows.Forms.ListViewItem(DirectCast(DirectCast(_items, Object())(i), String))
                    RecordListView.Items.Add(item)
                Next
            End If
        End Sub

        Private Sub HandleSearchCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim i As Long
            Dim upper As Long
            Dim item As System.Windows.Forms.ListViewItem

            RecordListView.Items.Clear()
            If _isLoading Then
                upper = UBound(_items, 1)
                For i = 1 To upper
                    Application.DoEvents()
                    item = New System.Windows.Forms.ListViewItem(DirectCast(DirectCast(_items, Object())(i), String))
                    RecordListView.Items.Add(item)
                Next
            End If
        End Sub

        Private Sub HandleMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If RecordListView.SelectedItems.Count <> 0 Then
                ' The text is copied to a field so the worker reads the field rather than the list
                ' view control.
                _exportSource = RecordListView.SelectedItems(0).SubItems(0).Text
                ExportWorker.WorkerReportsProgress = True
                ExportWorker.WorkerSupportsCancellation = True
                If Not ExportWorker.IsBusy Then
                    LoadProgressBar.Value = 0
                    LoadProgressBar.Text = hh.ResourceStrings.GetString(35604)
                    LoadProgressBar.Refresh()
                    LoadProgressBar.Visible = True
                    ExportWorker.RunWorkerAsync()
                End If
            End If
        End Sub

        Private Sub HandleExportWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' ForwardToDataServiceTam is called on the worker thread; only the grid rebinding is
            ' marshalled to the UI thread.
            Invoke(New EventHandler(AddressOf HandleTableChanged), New Object() {ForwardToDataServiceTam(_exportSource)})
        End Sub

        Private Sub HandleExportCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            LoadProgressBar.Visible = False
        End Sub
    End Class
End Namespace
