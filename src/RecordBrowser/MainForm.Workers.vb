' Browses CheckAd records in a form that keeps a grid of full records and a list of distinct
' codes, loading both off the UI thread through five BackgroundWorker components. Each DoWork
' handler queries the database. Grid loads marshal the resulting DataTable back through Invoke
' into HandleTableChanged. Code lists are left in _items and _isLoading for the matching
' RunWorkerCompleted handler to copy into lvwDanju. Button1 is shown as a progress overlay before
' the load and export workers start, and hidden when they complete; row handlers read the current
' grid row into a SessionDefaults by column position and pass it with its index to a dialog form.
Namespace RecordBrowser
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Code array filled by ReadCodes from index 1; slot 0 is left empty and every reader skips
        ''' it.
        ''' </summary>
        Private _items As Object
        ''' <summary>
        ''' True when the last ReadCodes found at least one code; the completed handlers fill
        ''' lvwDanju only when it is set.
        ''' </summary>
        Private _isLoading As Boolean
        ''' <summary>
        ''' Read only by HandleLoadCompleted, which fills ComboBox1 from index 1 when _isDirty is
        ''' set.
        ''' </summary>
        Private _rowNames As Object
        Private _isDirty As Boolean
        ''' <summary>
        ''' Code picked in lvwDanju, written on the UI thread by HandleMouseDown and read by
        ''' HandleExportWork on the worker thread.
        ''' </summary>
        Private _exportSource As Object

        ''' <summary>
        ''' Wires the handlers after InitializeComponent creates the controls. BackgroundWorker1 and
        ''' 2 share HandleLoadWork but finish differently: worker 1 refills the lists, and worker 2
        ''' selects the last grid row. Save runs HandleEditClick, Del and cmsPh_Delet run
        ''' HandleOpenClick, and Print and cmsPh_Print run HandleDeleteClick.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            AddHandler Me.Load, AddressOf HandleLoad
            AddHandler Me.FormClosing, AddressOf HandleFormClosing
            AddHandler BackgroundWorker1.DoWork, AddressOf HandleLoadWork
            AddHandler BackgroundWorker1.RunWorkerCompleted, AddressOf HandleLoadCompleted
            AddHandler BackgroundWorker2.DoWork, AddressOf HandleLoadWork
            AddHandler BackgroundWorker2.RunWorkerCompleted, AddressOf HandleRemoveCompleted
            AddHandler BackgroundWorker3.DoWork, AddressOf HandleSearchWork
            AddHandler BackgroundWorker3.RunWorkerCompleted, AddressOf HandleSearchCompleted
            AddHandler BackgroundWorker4.DoWork, AddressOf HandleFillWork
            AddHandler BackgroundWorker4.RunWorkerCompleted, AddressOf HandleFillCompleted
            AddHandler BackgroundWorker5.DoWork, AddressOf HandleExportWork
            AddHandler BackgroundWorker5.RunWorkerCompleted, AddressOf HandleExportCompleted
            AddHandler Label2.KeyPress, AddressOf HandleKeyPress
            AddHandler lvwDanju.MouseDown, AddressOf HandleMouseDown
            AddHandler btnPh_Add.Click, AddressOf HandleNewClick
            AddHandler btnPh_Save.Click, AddressOf HandleEditClick
            AddHandler btnPh_Del.Click, AddressOf HandleOpenClick
            AddHandler btnPh_Print.Click, AddressOf HandleDeleteClick
            AddHandler cmsPh_Print.Click, AddressOf HandleDeleteClick
            AddHandler cmsPh_Delet.Click, AddressOf HandleOpenClick
        End Sub

        ''' <summary>
        ''' The records of CheckAd whose code is like key, in the grid's column order (ReadRecord):
        ''' the six key fields, the amounts and texts, and the row ID last.
        ''' </summary>
        Private Function ForwardToDataServiceTam(ByVal key As Object) As System.Data.DataTable
            ' The select list order is the cell order that ReadRecord and WriteRecord index, 0
            ' through 14, so adding or moving a column here shifts every field in both. The key is
            ' bound as a positional OLE DB parameter and used as the LIKE pattern as given, so
            ' callers supply any wildcards.
            Dim command As New System.Data.OleDb.OleDbCommand("select ADCode, ContentFreq, OpenTime, Period, Status, Comment, items, ReleaseTime, AdPrice, Type, Price, Brightness, Token, AdContent, ID from CheckAd where ADCode like ?", App.AppStartup.Database.GetOleDbConnection())
            command.Parameters.AddWithValue("?", CStr(key))
            Dim data As New System.Data.DataSet
            Dim adapter As New System.Data.OleDb.OleDbDataAdapter(command)
            adapter.Fill(data, "table")
            Return data.Tables("table")
        End Function

        Private Function GetDataService() As System.Data.DataTable
            ' The lone % pattern matches every row whose ADCode is not null, giving the full grid.
            Return ForwardToDataServiceTam("%")
        End Function

        ''' <summary>
        ''' Stores the codes that contain text into _items from index 1 and sets _isLoading when
        ''' there are any, for the list to show.
        ''' </summary>
        Private Sub ReadCodes(ByVal text As String)
            ' group by returns each code once, however many rows share it.
            Dim command As New System.Data.OleDb.OleDbCommand("select ADCode from CheckAd where ADCode like ? group by ADCode", App.AppStartup.Database.GetOleDbConnection())
            ' Wrapping in % makes this a contains match; empty text gives %%, which matches every
            ' non-null code.
            command.Parameters.AddWithValue("?", "%" & text & "%")
            Dim reader As System.Data.OleDb.OleDbDataReader = command.ExecuteReader()
            ' The array starts with one unused slot so codes land at 1 through count. With three
            ' matches it grows to length four and UBound returns 3, the bound the completed
            ' handlers loop to.
            Dim codes As String() = New String(0) {}
            Dim count As Integer = 0
            While reader.Read()
                count = count + 1
                ' ReDim Preserve copies into a new array one slot larger for each row read.
                ReDim Preserve codes(count)
                codes(count) = CStr(reader.GetValue(0))
            End While
            reader.Close()
            _items = codes
            _isLoading = count > 0
        End Sub

        Private Sub HandleFillWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' Empty text reloads every distinct code for HandleFillCompleted.
            ReadCodes("")
        End Sub

        Private Sub HandleSearchWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' Trimming keeps leading or trailing spaces in the box out of the pattern.
            ReadCodes(Trim(CStr(e.Argument)))
        End Sub

        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
            ' Clears IsCartOpen on the default BSForm instance whenever this form closes, whatever
            ' the close reason.
            My.Forms.BSForm.IsCartOpen = False
        End Sub

        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs)
            ' One-slot arrays give UBound 0, so the fill loops, which start at 1, add nothing
            ' before data arrives.
            _items = New String(0) {}
            _rowNames = New String(0) {}

            ' Reparenting puts Button1 inside the grid so the progress overlay draws over it.
            Button1.Parent = Dashboard1.DataGridView1
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True

            ' RunWorkerAsync throws if the worker is already running, so a busy worker means no
            ' new load starts.
            If Not BackgroundWorker1.IsBusy Then
                Button1.Percentage = 0
                Button1.Text = hh.ResourceStrings.GetString(35604)
                Button1.Refresh()
                Button1.Visible = True
                BackgroundWorker1.RunWorkerAsync()
            End If
        End Sub

        Private Sub HandleReset(ByVal sender As Object, ByVal e As System.EventArgs)
            Button1.Refresh()
        End Sub

        Private Sub HandleLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim i As Long
            Dim upper As Long
            Dim item As System.Windows.Forms.ListViewItem
            Dim j As Long
            Dim nameUpper As Long

            ' Runs on the UI thread after HandleLoadWork has rebound the grid. Both lists are
            ' cleared first, so an empty result leaves them empty.
            lvwDanju.Items.Clear()
            If _isLoading Then
                upper = UBound(_items, 1)
                For i = 1 To upper
                    ' DoEvents lets the form repaint and handle input between items, so other
                    ' handlers can run before the loop ends.
                    Application.DoEvents()
                    item = New System.Windows.Forms.ListViewItem(DirectCast(DirectCast(_items, Object())(i), String))
                    lvwDanju.Items.Add(item)
                Next
            End If

            ComboBox1.Items.Clear()
            If _isDirty Then
                nameUpper = UBound(_rowNames, 1)
                For j = 1 To nameUpper
                    Application.DoEvents()
                    ComboBox1.Items.Add(DirectCast(_rowNames, Object())(j))
                Next
            End If

            ' Hides the overlay shown by HandleLoad.
            Button1.Visible = False
        End Sub

        Private Sub HandleTableChanged(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
            ' Setting DataSource rebuilds the grid rows from table, replacing whatever rows were
            ' shown before.
            Dashboard1.DataGridView1.DataSource = table
        End Sub

        Public Sub ApplyRecord(ByVal record As App.Settings.SessionDefaults)
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            ' Reloads the whole grid through BackgroundWorker2; a call made while it is still
            ' running starts nothing.
            If Not BackgroundWorker2.IsBusy Then
                BackgroundWorker2.RunWorkerAsync()
            End If
        End Sub

        Private Sub HandleLoadWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' GetDataService runs on the worker thread; Invoke then blocks the worker until the
            ' grid is rebound on the UI thread, because the DataSource must be set from the thread
            ' that owns the grid. The two array elements are the table and the event arguments.
            Invoke(New EventHandler(AddressOf HandleTableChanged), New Object() {GetDataService(), EventArgs.Empty})
        End Sub

        Private Sub HandleRemoveCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dashboard1.DataGridView1.ClearSelection()
            ' Expects at least one row, since Rows(0) and Rows(RowCount - 1) are indexed directly.
            ' With five rows the last index is 4, which is selected and then scrolled to the top
            ' of the view.
            Dashboard1.DataGridView1.Rows(0).Cells(0).Selected = False
            Dashboard1.DataGridView1.Rows(Dashboard1.DataGridView1.RowCount - 1).Selected = True
            Dashboard1.DataGridView1.FirstDisplayedScrollingRowIndex = Dashboard1.DataGridView1.RowCount - 1
        End Sub

        ''' <summary>
        ''' Maps cells to fields by position; numeric cells go through CDbl, and ID goes through
        ''' CDbl then CLng, so a cell holding 7 becomes 7. Any conversion or index failure,
        ''' including index -1 when no cell is current, is caught. The record then keeps the fields
        ''' set before the failure and its defaults after it.
        ''' </summary>
        Private Function ReadRecord(ByVal index As Integer) As App.Settings.SessionDefaults
            Dim record As App.Settings.SessionDefaults
            record = New App.Settings.SessionDefaults()
            Try
                record.Locale = CStr(Dashboard1.DataGridView1.Rows(index).Cells(0).Value)
                record.Currency = CStr(Dashboard1.DataGridView1.Rows(index).Cells(1).Value)
                record.TimeZone = CStr(Dashboard1.DataGridView1.Rows(index).Cells(2).Value)
                record.Language = CStr(Dashboard1.DataGridView1.Rows(index).Cells(3).Value)
                record.Encoding = CStr(Dashboard1.DataGridView1.Rows(index).Cells(4).Value)
                record.Culture = CStr(Dashboard1.DataGridView1.Rows(index).Cells(5).Value)
                record.Opacity = CDbl(Dashboard1.DataGridView1.Rows(index).Cells(6).Value)
                record.Scale = CDbl(Dashboard1.DataGridView1.Rows(index).Cells(7).Value)
                record.Volume = CDbl(Dashboard1.DataGridView1.Rows(index).Cells(8).Value)
                record.Theme = CStr(Dashboard1.DataGridView1.Rows(index).Cells(9).Value)
                record.Region = CStr(Dashboard1.DataGridView1.Rows(index).Cells(10).Value)
                record.Brightness = CDbl(Dashboard1.DataGridView1.Rows(index).Cells(11).Value)
                record.Token = CStr(Dashboard1.DataGridView1.Rows(index).Cells(12).Value)
                record.Remark = CStr(Dashboard1.DataGridView1.Rows(index).Cells(13).Value)
                record.Revision = CLng(CDbl(Dashboard1.DataGridView1.Rows(index).Cells(14).Value))
            Catch ex As Exception
            End Try
            Return record
        End Function

        Private Sub WriteRecord(ByVal index As Integer, ByVal record As App.Settings.SessionDefaults)
            ' Writes fields back in the same positions ReadRecord reads, storing numbers as
            ' ToString text, which CDbl in ReadRecord parses back under the same culture.
            Dashboard1.DataGridView1.Rows(index).Cells(0).Value = record.Locale
            Dashboard1.DataGridView1.Rows(index).Cells(1).Value = record.Currency
            Dashboard1.DataGridView1.Rows(index).Cells(2).Value = record.TimeZone
            Dashboard1.DataGridView1.Rows(index).Cells(3).Value = record.Language
            Dashboard1.DataGridView1.Rows(index).Cells(4).Value = record.Encoding
            Dashboard1.DataGridView1.Rows(index).Cells(5).Value = record.Culture
            Dashboard1.DataGridView1.Rows(index).Cells(6).Value = record.Opacity.ToString()
            Dashboard1.DataGridView1.Rows(index).Cells(7).Value = record.Scale.ToString()
            Dashboard1.DataGridView1.Rows(index).Cells(8).Value = record.Volume.ToString()
            Dashboard1.DataGridView1.Rows(index).Cells(9).Value = record.Theme
            Dashboard1.DataGridView1.Rows(index).Cells(10).Value = record.Region
            Dashboard1.DataGridView1.Rows(index).Cells(11).Value = record.Brightness.ToString()
            Dashboard1.DataGridView1.Rows(index).Cells(12).Value = record.Token
            Dashboard1.DataGridView1.Rows(index).Cells(13).Value = record.Remark
            Dashboard1.DataGridView1.Rows(index).Cells(14).Value = record.Revision.ToString()
        End Sub

        Public Sub UpdateRecord(ByVal record As App.Settings.SessionDefaults, ByVal index As Integer)
            ' Lets another form push a record into row index of the grid; nothing here writes to
            ' the database.
            WriteRecord(index, record)
        End Sub

        Public Sub SetCurrentIndex(ByVal index As Integer)
            ' Removes the row at index from the grid only; no database call is made here.
            Dashboard1.DataGridView1.Rows.RemoveAt(index)
        End Sub

        Private Sub HandleEditClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' -1 marks that no cell is current; ReadRecord then fails on Rows(-1) inside its Try.
            Dim rowIndex As Integer = -1
            If Dashboard1.DataGridView1.CurrentCell IsNot Nothing Then
                rowIndex = Dashboard1.DataGridView1.CurrentCell.RowIndex
            End If
            Dim record As New App.Settings.SessionDefaults()
            record = ReadRecord(rowIndex)
            ' ADCode from cell 0 is the test that a row was read. When it is empty, a message
            ' dialog opens instead of the details form.
            If record.Locale <> "" Then
                ' The details form receives this form, the record and its grid row index.
                Dim form As New fh.DetailsForm(Me, record, rowIndex)
                form.ShowDialog()
            Else
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(35660), hh.ResourceStrings.GetString(3964))
                dialog.ShowDialog()
            End If
        End Sub

        Private Sub HandleNewClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Opens App.Ui3.MainForm with this form as its argument; no grid row is read.
            Dim form As New App.Ui3.MainForm(Me)
            form.ShowDialog()
        End Sub

        Private Sub HandleDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim rowIndex As Integer = -1
            If Dashboard1.DataGridView1.CurrentCell IsNot Nothing Then
                rowIndex = Dashboard1.DataGridView1.CurrentCell.RowIndex
            End If
            Dim record As New App.Settings.SessionDefaults()
            record = ReadRecord(rowIndex)
            ' Same check and details form as HandleEditClick; only the message resource differs.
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
            If Dashboard1.DataGridView1.CurrentCell IsNot Nothing Then
                rowIndex = Dashboard1.DataGridView1.CurrentCell.RowIndex
            End If
            Dim record As New App.Settings.SessionDefaults()
            record = ReadRecord(rowIndex)
            ' Same check as HandleEditClick, but a found row opens DataEntry2.DataEntryForm.
            If record.Locale <> "" Then
                Dim form As New DataEntry2.DataEntryForm(Me, record, rowIndex)
                form.ShowDialog()
            Else
                Dim dialog As New App.Ui.WelcomeDialog(hh.ResourceStrings.GetString(35686), hh.ResourceStrings.GetString(3964))
                dialog.ShowDialog()
            End If
        End Sub

        Private Sub HandleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            ' Enter with non-blank text searches. Enter on blank text reloads the full list
            ' through BackgroundWorker4.
            If e.KeyChar = ControlChars.Cr Then
                If Trim(Label2.Text) <> "" Then
                    BackgroundWorker3.WorkerReportsProgress = True
                    BackgroundWorker3.WorkerSupportsCancellation = True
                    If Not BackgroundWorker3.IsBusy Then
                        ' The untrimmed text is passed; HandleSearchWork trims it.
                        BackgroundWorker3.RunWorkerAsync(Label2.Text)
                    End If
                Else
                    BackgroundWorker4.WorkerReportsProgress = True
                    BackgroundWorker4.WorkerSupportsCancellation = True
                    If Not BackgroundWorker4.IsBusy Then
                        BackgroundWorker4.RunWorkerAsync()
                    End If
                End If
                ' Marking the key handled keeps the Enter character from further processing by the
                ' control.
                e.Handled = True
            End If
        End Sub

        Private Sub HandleFillCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim i As Long
            Dim upper As Long
            Dim item As System.Windows.Forms.ListViewItem

            ' Same list rebuild as in HandleLoadCompleted, without the combo box or the overlay.
            lvwDanju.Items.Clear()
            If _isLoading Then
                upper = UBound(_items, 1)
                For i = 1 To upper
                    Application.DoEvents()
                    item = New System.Windows.Forms.ListViewItem(DirectCast(DirectCast(_items, Object())(i), String))
                    lvwDanju.Items.Add(item)
                Next
            End If
        End Sub

        Private Sub HandleSearchCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim i As Long
            Dim upper As Long
            Dim item As System.Windows.Forms.ListViewItem

            ' Shows only the codes the search matched; with no match the list stays empty.
            lvwDanju.Items.Clear()
            If _isLoading Then
                upper = UBound(_items, 1)
                For i = 1 To upper
                    Application.DoEvents()
                    item = New System.Windows.Forms.ListViewItem(DirectCast(DirectCast(_items, Object())(i), String))
                    lvwDanju.Items.Add(item)
                Next
            End If
        End Sub

        Private Sub HandleMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ' Uses the selection as it stands when the mouse button goes down.
            If lvwDanju.SelectedItems.Count <> 0 Then
                ' The first column of a list item holds the code.
                _exportSource = lvwDanju.SelectedItems(0).SubItems(0).Text
                BackgroundWorker5.WorkerReportsProgress = True
                BackgroundWorker5.WorkerSupportsCancellation = True
                ' While worker 5 is still running, _exportSource is updated but no new query
                ' starts.
                If Not BackgroundWorker5.IsBusy Then
                    Button1.Percentage = 0
                    Button1.Text = hh.ResourceStrings.GetString(35604)
                    Button1.Refresh()
                    Button1.Visible = True
                    BackgroundWorker5.RunWorkerAsync()
                End If
            End If
        End Sub

        Private Sub HandleExportWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            ' The code is used as the LIKE pattern with no wildcards added. The grid therefore
            ' shows only rows whose ADCode equals it, unless the code itself holds wildcard
            ' characters.
            Invoke(New EventHandler(AddressOf HandleTableChanged), New Object() {ForwardToDataServiceTam(_exportSource), EventArgs.Empty})
        End Sub

        Private Sub HandleExportCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            ' Hides the overlay shown in HandleMouseDown.
            Button1.Visible = False
        End Sub
    End Class
End Namespace
