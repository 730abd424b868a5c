' Lists values for a date range chosen with two date pickers hosted in the tool strip, shows one
' record's details and table when an entry is clicked, and prints a record as a page laid out from
' a template file. BackgroundWorker1 fills ListData and DataReady, which its completed handler
' turns into list items. A click stores SelectedName, which BackgroundWorker2 queries before
' handing the table to the grid on the UI thread. LoadTemplate fills PrintLayout at load, and the
' PrintPage handler reads PrintLayout and PrintName to draw layout items, stretching the page to
' fit the rows loaded for that name.
Namespace BarCodePrint
Partial Class BarCodePrintForm
    ''' <summary>
    ''' Filled by LoadTemplate and read only by the PrintPage drawing; its Items array is used from
    ''' index 1, and slot 0 stays empty.
    ''' </summary>
    Dim PrintLayout As App.AppStartup.WindowLayout
    Dim MDImport As SideSingleTemplate.MDImportData = New SideSingleTemplate.MDImportData
    ''' <summary>
    ''' Written by BackgroundWorker1 off the UI thread and read only in its completed handler, which
    ''' runs after DoWork has returned.
    ''' </summary>
    Dim ListData() As String
    Dim DataReady As Boolean
    Dim n_数据列数名称 As Object
    Dim SearchCount As Boolean
    ''' <summary>
    ''' Set by the list click before BackgroundWorker2 starts, so the worker queries the entry that
    ''' was clicked.
    ''' </summary>
    Dim SelectedName As String = ""
    Dim Str差异查询 As String = ""
    ''' <summary>
    ''' Set by SearchFunction just before printing, because the PrintPage handler has no other way
    ''' to learn which record to print.
    ''' </summary>
    Dim PrintName As String = ""
    ''' <summary>
    ''' Declared as Object, so members such as Format and Value are bound at run time rather than
    ''' checked at compile time.
    ''' </summary>
    Dim DateTimePicker1 As Object = New System.Windows.Forms.DateTimePicker
    Dim DateTimePicker2 As Object = New System.Windows.Forms.DateTimePicker
    Dim lh_DateTime_Start As Object
    Dim lh_DateTime_End As Object

#Region "新建"
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "yyyy-M-d"
        DateTimePicker1.Width = 155
        ' Index 1 places the picker after the tool strip's first item; the second picker's index 3
        ' already counts this inserted host.
        Me.ToolStrip1.Items.Insert(1, New System.Windows.Forms.ToolStripControlHost(DateTimePicker1))

        DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        DateTimePicker2.CustomFormat = "yyyy-M-d"
        DateTimePicker2.Width = 155
        Me.ToolStrip1.Items.Insert(3, New System.Windows.Forms.ToolStripControlHost(DateTimePicker2))

        Dim lh_time As System.DateTime
        ' Both pickers get the same starting value, taken from the first picker through a string
        ' round trip and assigned as a string through late binding.
        lh_time = CDate(Format(DateTimePicker1.Value, ""))
        DateTimePicker1.Value = CStr(lh_time) & ""
        DateTimePicker2.Value = CStr(lh_time) & ""

    End Sub

    Private Sub BarCodePrintForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears a flag on another open form when this form closes.
        My.Forms.BSForm.AlignDirty = False

    End Sub

    Private Sub BarCodePrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The overlay is made visible before the worker starts, and only the completed handler
        ' hides it again.
        Me.MyProgress1.SetTag(Me.DataGridView1)
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.MyProgress1.SpinTicks = 0
            Me.MyProgress1.Subtitle = ""
            Me.MyProgress1.PositionControls()
            Me.MyProgress1.Visible = True
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
        ' Runs on the UI thread while BackgroundWorker1 is still loading, since the template does
        ' not depend on the list.
        LoadTemplate()
    End Sub
#End Region

    Private Sub BarCodePrintForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.MyProgress1.PositionControls()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The receipt numbers between the two dates, from index 1; the completed handler lists them.
        DataReady = DataAccess13.DataAccessor.LoadDistinctValues(ListData, DateTimePicker1, DateTimePicker2)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.ListView1.Items.Clear()
        If DataReady Then
            Dim item As ListViewItem
            ' Index 0 of ListData is skipped. DoEvents lets the form repaint while many items are
            ' added one at a time.
            For i As Long = 1 To UBound(ListData, 1)
                Application.DoEvents()
                item = New ListViewItem(ListData(i))
                Me.ListView1.Items.Add(item)
            Next
        End If
        Me.MyProgress1.Visible = False
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        ' A click that leaves nothing selected is ignored.
        If Me.ListView1.SelectedItems.Count <> 0 Then
            SelectedName = Me.ListView1.SelectedItems(0).SubItems(0).Text
            Dim record As New Timing.TimestampTracker
            record = CType(DataAccess13.DataAccessor.MapRecord(SelectedName), Timing.TimestampTracker)
            ' An empty label means no record was mapped for the name, so the dialog is shown and
            ' no query is started.
            If record.Label <> "" Then
                ShowRecord(record)
                Me.BackgroundWorker2.WorkerReportsProgress = True
                Me.BackgroundWorker2.WorkerSupportsCancellation = True
                ' If a query is still running, the text boxes update but no new query starts, and
                ' the grid keeps the earlier table.
                If Not Me.BackgroundWorker2.IsBusy Then
                    Me.MyProgress1.SpinTicks = 0
                    Me.MyProgress1.Subtitle = ""
                    Me.MyProgress1.PositionControls()
                    Me.MyProgress1.Visible = True
                    Me.BackgroundWorker2.RunWorkerAsync()
                End If
            Else
                Dim dlg As New App.Ui.WelcomeDialog("", "")
                dlg.ShowDialog()
            End If
        End If
    End Sub

    Private Sub ShowRecord(ByVal record As Timing.TimestampTracker)
        Me.MyTextBox2.Text = record.Label
        Me.MyTextBox3.Text = record.Tag
        Me.MyTextBox5.Text = record.acxe
        Me.Label4.Text = Format(record.AverageValue, "")
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Arguments are evaluated before Invoke, so the query runs on the worker thread. Only the
        ' grid assignment is marshalled to the UI thread, where the control must be touched. Mono
        ' passes Invoke's arguments as they are, so the handler's EventArgs goes along.
        Me.Invoke(New EventHandler(AddressOf BackgroundWorker2_OK), New Object() {DataAccess14.RecordRepository.QueryTable(SelectedName), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' On a failed query the overlay is hidden and the message shown, and the grid is left as
        ' it was.
        If e.Error IsNot Nothing Then
            Me.MyProgress1.Visible = False
            MessageBox.Show(e.Error.Message)
            Exit Sub
        End If
        ' The widths assume at least nine columns; with fewer, indexing throws, the empty Catch
        ' swallows it, and only the widths set before that point apply.
        Try
            Me.DataGridView1.Columns(0).Width = 160
            Me.DataGridView1.Columns(1).Width = 60
            Me.DataGridView1.Columns(2).Width = 60
            Me.DataGridView1.Columns(3).Width = 60
            Me.DataGridView1.Columns(4).Width = 60
            Me.DataGridView1.Columns(5).Width = 60
            Me.DataGridView1.Columns(6).Width = 60
            Me.DataGridView1.Columns(7).Width = 60
            Me.DataGridView1.Columns(8).Width = 70
        Catch ex As Exception
        End Try
        Me.MyProgress1.Visible = False
    End Sub

    ''' <summary>
    ''' Gets the query result as its sender through Invoke's argument array, so it runs on the UI
    ''' thread.
    ''' </summary>
    Private Sub BackgroundWorker2_OK(ByVal sender As System.Data.DataTable, ByVal e As System.EventArgs)
        Me.DataGridView1.DataSource = sender
    End Sub

    Private Sub SearchFunction(ByVal s As String)
        ' PrintName must be set before Print, because PrintDocument.Print raises PrintPage on this
        ' same thread, and PrintPage reads it.
        PrintName = s
        Call Unity()
    End Sub

    Private Sub Unity()
        ' The printer name is read from settings on every print, so a changed setting takes effect
        ' without reopening the form. Where the settings give none, the default printer prints.
        If App.AppStartup.Settings.PrinterName <> "" Then Me.Print_BarCode.PrinterSettings.DefaultPageSettings.PrinterSettings.PrinterName = App.AppStartup.Settings.PrinterName
        Me.Print_BarCode.Print()
    End Sub

    ''' <summary>
    ''' HasMorePages is never set, so each print job ends after this one page.
    ''' </summary>
    Private Sub Print_BarCode_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_BarCode.PrintPage
        Unity_Print2(e)

    End Sub

    Private Sub Unity_Print2(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        Dim margin As System.Drawing.Rectangle
        Dim pageTop As Integer, pageLeft As Integer
        Dim column1 As App.AppStartup.ControlInfo, column2 As App.AppStartup.ControlInfo
        Dim column3 As App.AppStartup.ControlInfo, column4 As App.AppStartup.ControlInfo
        Dim fieldText As String

        margin = e.MarginBounds
        pageTop = margin.Top
        margin = e.MarginBounds
        pageLeft = margin.Left
        Dim fmt As New System.Drawing.StringFormat
        Dim brush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim pen As New System.Drawing.Pen(System.Drawing.Color.Black)
        fmt.Alignment = System.Drawing.StringAlignment.Center
        fmt.LineAlignment = System.Drawing.StringAlignment.Center

        ' topY marks the lower edge of a header band; items at or above topY + 40 keep their
        ' template positions, and items below it move down by rowsOffset.
        Dim topY As Long = 0
        Dim bottomY As Long = 0
        Dim count As Long = 0
        Dim rowsOffset As Long = 0
        count = UBound(PrintLayout.Items, 1)
        ' With no template loaded, Items holds only slot 0, so nothing is drawn and the page
        ' prints blank.
        If count > 0 Then
            Dim record As New Timing.TimestampTracker
            ' The array starts with one unused slot; the loaded rows are read from index 1 up to
            ' its upper bound.
            Dim rows(0) As gq.ColumnRecord
            record = CType(DataAccess13.DataAccessor.MapRecord(PrintName), Timing.TimestampTracker)
            DataAccess14.RecordRepository.LoadRecords(rows, PrintName)

            ' Each item that passes one of the four tests becomes that column's template, and topY
            ' takes the Y position of the last one that matches.
            For i As Long = 1 To count
                If PrintLayout.Items(i).Text = "" Then
                    topY = PrintLayout.Items(i).Location.Y
                    column1 = PrintLayout.Items(i)
                End If
                If PrintLayout.Items(i).Text = "" Then
                    topY = PrintLayout.Items(i).Location.Y
                    column2 = PrintLayout.Items(i)
                End If
                If PrintLayout.Items(i).Text = "" Then
                    topY = PrintLayout.Items(i).Location.Y
                    column3 = PrintLayout.Items(i)
                End If
                If PrintLayout.Items(i).Text = "" Then
                    topY = PrintLayout.Items(i).Location.Y
                    column4 = PrintLayout.Items(i)
                End If
            Next

            ' bottomY ends as the lowest bottom edge, Y plus height, of any layout item.
            For i As Long = 1 To count
                If PrintLayout.Items(i).Location.Y + PrintLayout.Items(i).Size.Height > bottomY Then
                    bottomY = PrintLayout.Items(i).Location.Y + PrintLayout.Items(i).Size.Height
                End If
            Next

            ' Each row beyond the first needs 20 more units. With rows up to index 3, the offset
            ' is 3 * 20 - 20 = 40, so everything below the band moves down 40.
            rowsOffset = UBound(rows, 1) * 20 - 20
            fmt.Alignment = System.Drawing.StringAlignment.Near
            fmt.LineAlignment = System.Drawing.StringAlignment.Center
            ' Whites out the whole stretched layout area from the page origin, using the
            ' template's page width and the shifted bottom edge.
            e.Graphics.FillRectangle(System.Drawing.Brushes.White, New System.Drawing.Rectangle(0, 0, PrintLayout.PageSize.Width, CInt(bottomY + rowsOffset)))

            For k As Long = 1 To count
                ' The two branches differ only in shifting text, field and picture items by
                ' rowsOffset. Lines are judged by their start point in both, so a line whose start
                ' is inside the band is never shifted.
                If PrintLayout.Items(k).Location.Y <= topY + 40 Then
                    Select Case PrintLayout.Items(k).Kind
                        Case ""
                            If PrintLayout.Items(k).LineStart.Y <= topY + 40 Then
                                e.Graphics.DrawLine(pen, PrintLayout.Items(k).LineStart, PrintLayout.Items(k).LineEnd)
                            Else
                                e.Graphics.DrawLine(pen, New System.Drawing.Point(PrintLayout.Items(k).LineStart.X, CInt(PrintLayout.Items(k).LineStart.Y + rowsOffset)), New System.Drawing.Point(PrintLayout.Items(k).LineEnd.X, CInt(PrintLayout.Items(k).LineEnd.Y + rowsOffset)))
                            End If
                        Case ""
                            e.Graphics.DrawString(PrintLayout.Items(k).Text, PrintLayout.Items(k).Font, brush, New System.Drawing.Rectangle(PrintLayout.Items(k).Location, PrintLayout.Items(k).Size), fmt)
                        Case ""
                            fieldText = ""
                            ' Each field takes its value from the settings, the mapped record or
                            ' the current time; a source that matches no case leaves the text
                            ' empty, and nothing is drawn.
                            Select Case PrintLayout.Items(k).Source
                                Case ""
                                    fieldText = App.AppStartup.Settings.ReportField1
                                Case ""
                                    fieldText = record.MinimumValue.ToString()
                                Case ""
                                    fieldText = record.AverageValue.ToString()
                                Case ""
                                    fieldText = App.AppStartup.Settings.ReportField2
                                Case ""
                                    fieldText = Format(Now, "")
                            End Select
                            If fieldText <> "" Then
                                e.Graphics.DrawString(fieldText, PrintLayout.Items(k).Font, brush, New System.Drawing.Rectangle(PrintLayout.Items(k).Location, PrintLayout.Items(k).Size), fmt)
                            End If
                        Case ""
                            If PrintLayout.Items(k).Picture IsNot Nothing Then
                                e.Graphics.DrawImage(PrintLayout.Items(k).Picture, New System.Drawing.Rectangle(PrintLayout.Items(k).Location, PrintLayout.Items(k).Size))
                            End If
                    End Select
                Else
                    Select Case PrintLayout.Items(k).Kind
                        Case ""
                            If PrintLayout.Items(k).LineStart.Y <= topY + 40 Then
                                e.Graphics.DrawLine(pen, PrintLayout.Items(k).LineStart, PrintLayout.Items(k).LineEnd)
                            Else
                                e.Graphics.DrawLine(pen, New System.Drawing.Point(PrintLayout.Items(k).LineStart.X, CInt(PrintLayout.Items(k).LineStart.Y + rowsOffset)), New System.Drawing.Point(PrintLayout.Items(k).LineEnd.X, CInt(PrintLayout.Items(k).LineEnd.Y + rowsOffset)))
                            End If
                        Case ""
                            e.Graphics.DrawString(PrintLayout.Items(k).Text, PrintLayout.Items(k).Font, brush, New System.Drawing.Rectangle(New System.Drawing.Point(PrintLayout.Items(k).Location.X, CInt(PrintLayout.Items(k).Location.Y + rowsOffset)), PrintLayout.Items(k).Size), fmt)
                        Case ""
                            fieldText = ""
                            Select Case PrintLayout.Items(k).Source
                                Case ""
                                    fieldText = App.AppStartup.Settings.ReportField1
                                Case ""
                                    fieldText = record.MinimumValue.ToString()
                                Case ""
                                    fieldText = record.AverageValue.ToString()
                                Case ""
                                    fieldText = App.AppStartup.Settings.ReportField2
                                Case ""
                                    fieldText = Format(Now, "")
                            End Select
                            If fieldText <> "" Then
                                e.Graphics.DrawString(fieldText, PrintLayout.Items(k).Font, brush, New System.Drawing.Rectangle(New System.Drawing.Point(PrintLayout.Items(k).Location.X, CInt(PrintLayout.Items(k).Location.Y + rowsOffset)), PrintLayout.Items(k).Size), fmt)
                            End If
                        Case ""
                            If PrintLayout.Items(k).Picture IsNot Nothing Then
                                e.Graphics.DrawImage(PrintLayout.Items(k).Picture, New System.Drawing.Rectangle(New System.Drawing.Point(PrintLayout.Items(k).Location.X, CInt(PrintLayout.Items(k).Location.Y + rowsOffset)), PrintLayout.Items(k).Size))
                            End If
                    End Select
                End If
            Next

            ' Row j is drawn 30 units below each column template's Y, then 20 per row, so row 1
            ' sits at Y+30 and row 3 at Y+70. This matches the 20-unit step in rowsOffset.
            For j As Integer = 1 To UBound(rows, 1)
                e.Graphics.DrawString(rows(j).MemberName, column1.Font, brush, New System.Drawing.Rectangle(New System.Drawing.Point(column1.Location.X, column1.Location.Y + 30 + (j - 1) * 20), column1.Size), fmt)
                e.Graphics.DrawString(rows(j).Discount.ToString(), column2.Font, brush, New System.Drawing.Rectangle(New System.Drawing.Point(column2.Location.X, column2.Location.Y + 30 + (j - 1) * 20), column2.Size), fmt)
                e.Graphics.DrawString(CStr(rows(j).PhoneNo), column3.Font, brush, New System.Drawing.Rectangle(New System.Drawing.Point(column3.Location.X, column3.Location.Y + 30 + (j - 1) * 20), column3.Size), fmt)
                e.Graphics.DrawString(CStr(rows(j).BirthMonth), column4.Font, brush, New System.Drawing.Rectangle(New System.Drawing.Point(column4.Location.X, column4.Location.Y + 30 + (j - 1) * 20), column4.Size), fmt)
            Next
        End If
        ' The format, brush and pen are created on each page and released here; the stock white
        ' brush used above is not disposed.
        fmt.Dispose()
        brush.Dispose()
        pen.Dispose()

    End Sub

    Private Sub LoadTemplate()
        ' Resets Items to a single empty slot, so an upper bound of 0 means no template when the
        ' file check below fails.
        ReDim PrintLayout.Items(0)
        If App.AppStartup.IsLargeFile(Application.StartupPath & "") Then
            MDImport.IntLoad()
            MDImport.InPutData(Application.StartupPath & "")
            PrintLayout.PageSize = MDImport.GetSize()
            Dim count As Long = MDImport.GetZongShu()
            ReDim PrintLayout.Items(count)

            For I As Long = 1 To count
                MDImport.GetOneData(PrintLayout.Items(I).Location, PrintLayout.Items(I).Size, PrintLayout.Items(I).Font, PrintLayout.Items(I).Kind, _
                                    PrintLayout.Items(I).Source, PrintLayout.Items(I).Text, PrintLayout.Items(I).Extra, PrintLayout.Items(I).LineStart, PrintLayout.Items(I).LineEnd, PrintLayout.Items(I).Picture, I)
            Next I
        End If
    End Sub

    ''' <summary>
    ''' Reloads the list using the dates currently in the pickers, and is ignored while a load is
    ''' running.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.MyProgress1.SpinTicks = 0
            Me.MyProgress1.Subtitle = ""
            Me.MyProgress1.PositionControls()
            Me.MyProgress1.Visible = True
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Prints by the trimmed name in MyTextBox2, so an edited box prints a different record
        ' than the one clicked; any exception during printing is swallowed.
        If Me.MyTextBox2.Text.Trim() <> "" Then
            Try
                SearchFunction(Me.MyTextBox2.Text.Trim())
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Exports whatever the grid currently shows, using the name box text in the argument, and
        ' shows the dialog only when the helper returns True.
        If DataExport.ExportHelper.ExportWithDialog(Me.DataGridView1, "" & Me.MyTextBox2.Text) Then
            Dim dlg As New App.Ui.WelcomeDialog("", "")
            dlg.ShowDialog()
        End If
    End Sub

End Class
End Namespace
