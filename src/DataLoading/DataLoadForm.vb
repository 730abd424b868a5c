' Loads a table into a grid on a background worker and lets the user pick a row from it. On load
' the form starts the worker and a one-shot timer that focuses the grid. The worker fetches the
' table off the UI thread and hands it to the grid through Invoke. Enter or a double-click copies
' the current row into session settings and opens an estimate dialog; an OK result closes this
' form too.
Namespace DataLoading
    Friend Class DataLoadForm
        ''' <summary>
        ''' DoWork reads both fields: Number chooses the query and row is passed to it.
        ''' </summary>
        Dim row As Object
        Dim Number As Long

#Region ""
        Private Sub 查询窗口(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            Dim Keyup As Boolean = e.KeyCode = Keys.Escape
            If Keyup = True Then
                Me.Close()
            End If
            Dim Enter As Boolean = e.KeyCode = Keys.Enter
            If Enter = True Then
                e.Handled = True
                Dim DtRow As New App.Settings.SessionDefaults
                Dim Index As Integer = -1
                ' With no current cell, Enter does nothing.
                If DataGridView1.CurrentCell Is Nothing Then Return
                Index = DataGridView1.CurrentCell.RowIndex
                DtRow = Me.获取当前行的值(Index)
                ' Rows with a blank first cell open no dialog.
                If DtRow.Locale <> "" Then
                    If New Estimates.EstimateForm(DtRow).ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    Else
                        DataGridView1.Focus()
                    End If
                End If
            End If

        End Sub

        Private Sub 开始查询(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            ' KeyPreview lets the form's KeyDown handler see Escape and Enter while the grid has
            ' focus.
            Me.KeyPreview = True
            Me.Timer1.Enabled = True
        End Sub
        Private Sub 测试打印之后关闭载入(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            ' Invoke blocks the worker, so the grid already holds the table when this widens its
            ' first column.
            DataGridView1.Columns(0).Width = (190)
        End Sub
        Private Sub 开始查询(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' Number 1, 2 or 3 maps to cases 0, 1 or 2; any other value, including 0, loads
            ' nothing.
            Select Case Number - 1
                Case 0
                    ' For an EventHandler, Invoke passes the first array element as the first
                    ' parameter, so the table arrives as newTable on the UI thread.
                    Me.Invoke(New EventHandler(AddressOf 加载列表), New Object() {Tokens.DataAccess15.LoadTableByCategory(row)})
                Case 1
                    Me.Invoke(New EventHandler(AddressOf 加载列表), New Object() {Tokens.DataAccess15.LoadTableByRange(row)})
                Case 2
                    Me.Invoke(New EventHandler(AddressOf 加载列表), New Object() {Tokens.DataAccess15.LoadTableByName(row)})
                Case Else
                    Return

            End Select

            Return
        End Sub
        Private Sub 加载列表(ByVal newTable As DataTable, ByVal e As System.EventArgs)
            Me.DataGridView1.DataSource = newTable
        End Sub

        Private Sub 定时器(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
            ' Disabling on the first tick makes the timer fire once.
            Timer1.Enabled = False
            DataGridView1.Focus()
        End Sub
        ''' <summary>
        ''' Cells 0 to 6 map to the settings fields by position; Val gives 0 for a non-numeric
        ''' opacity.
        ''' </summary>
        Private Function 获取当前行的值(ByVal Index As Integer) As App.Settings.SessionDefaults
            Dim DtRow As New App.Settings.SessionDefaults
            DtRow.Locale = CStr(Me.DataGridView1.Rows(Index).Cells(0).Value)
            DtRow.Currency = CStr(Me.DataGridView1.Rows(Index).Cells(1).Value)
            DtRow.TimeZone = CStr(Me.DataGridView1.Rows(Index).Cells(2).Value)
            DtRow.Language = CStr(Me.DataGridView1.Rows(Index).Cells(3).Value)
            DtRow.Encoding = CStr(Me.DataGridView1.Rows(Index).Cells(4).Value)
            DtRow.Culture = CStr(Me.DataGridView1.Rows(Index).Cells(5).Value)
            DtRow.Opacity = Val(Me.DataGridView1.Rows(Index).Cells(6).Value)
            Return DtRow
        End Function
        ''' <summary>
        ''' There is no CurrentCell check here, so an empty grid throws, and the empty Catch
        ''' swallows that and any dialog error.
        ''' </summary>
        Private Sub 获取当前行的值(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
            Try
                Dim DtRow As New App.Settings.SessionDefaults
                Dim Index As Integer = -1
                Index = DataGridView1.CurrentCell.RowIndex
                DtRow = Me.获取当前行的值(Index)
                If DtRow.Locale <> "" Then
                    If New Estimates.EstimateForm(DtRow).ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    Else
                        DataGridView1.Focus()
                    End If
                End If
            Catch ex As Exception

            End Try
        End Sub
#End Region
    End Class
End Namespace
