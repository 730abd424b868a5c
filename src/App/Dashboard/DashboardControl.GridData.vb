Imports System.Data.OleDb
Imports Resources2

Namespace App.Dashboard
    Partial Friend Class DashboardControl
        Inherits System.Windows.Forms.UserControl

        Private _dbConnection As Object '数据库连接
        Private _rowOffset As Integer

        Friend Event GridMouseDown As EventHandler
        Friend Event GridMouseUp As EventHandler
        Friend Event GridMouseMove As EventHandler
        Friend Event GridColumnHeaderMouseClick As EventHandler

        Public Function FetchPage(ByVal page As Integer, ByVal pageSize As Integer, ByVal keyField As String, ByVal columns As String, ByVal tableName As String, ByVal condition As String, ByVal orderBy As String, ByRef pageCount As Integer, ByRef totalRecords As Integer) As DataTable
            If page < 1 Then
                page = 1
            End If
            If pageSize < 1 Then '判断单页显示条数
                pageSize = 10
            End If
            If String.IsNullOrEmpty(columns) Then
                columns = ResourceStrings.ahak(45436)
            End If
            If String.IsNullOrEmpty(orderBy) Then
                orderBy = keyField & ResourceStrings.ahak(45406)
            End If

            Dim conn As OleDbConnection = CType(_dbConnection, OleDbConnection)
            Dim table As String = CStr(String.Format(ResourceStrings.ahak(45442), tableName))
            Dim countCommand As New OleDbCommand(CStr(String.Format(ResourceStrings.ahak(45478), table, condition)), conn)
            Dim countReader As OleDbDataReader = countCommand.ExecuteReader()
            countReader.Read()
            totalRecords = CInt(countReader.GetValue(0))
            countReader.Close()

            If totalRecords Mod pageSize > 0 Then
                pageCount = totalRecords \ pageSize + 1
            Else
                pageCount = totalRecords \ pageSize
            End If

            Dim cmd As OleDbCommand
            If page = 1 Then
                Dim sql As String = CStr(String.Format(ResourceStrings.ahak(45570), New Object() {columns, table, condition, orderBy, pageSize}))
                cmd = New OleDbCommand(sql, conn)
            ElseIf page > pageCount Then
                Dim sql As String = CStr(String.Format(ResourceStrings.ahak(45570), New Object() {columns, table, ResourceStrings.ahak(45664), orderBy, pageSize}))
                cmd = New OleDbCommand(sql, conn)
            Else
                Dim lastRow As Integer = pageSize * page
                Dim skip As Integer = lastRow - pageSize
                Dim ids As String = ReadColumnValues(CStr(String.Format(ResourceStrings.ahak(45570), New Object() {keyField, table, condition, orderBy, lastRow})), skip)
                Dim sql As String = CStr(String.Format(ResourceStrings.ahak(45686), New Object() {columns, table, keyField, ids, orderBy}))
                cmd = New OleDbCommand(sql, conn)
            End If

            Dim da As New OleDbDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "table")
            Return ds.Tables("table")
        End Function

        Private Function ReadColumnValues(ByVal sql As String, ByVal skip As Integer) As String
            Dim conn As OleDbConnection = CType(_dbConnection, OleDbConnection)
            Dim cmd As New OleDbCommand(sql, conn)
            Dim values As String = String.Empty
            Using reader As OleDbDataReader = CType(cmd.ExecuteReader(), OleDbDataReader)
                While reader.Read()
                    If skip < 1 Then
                        values &= ResourceStrings.ahak(14678) & CInt(reader.GetValue(0)).ToString()
                    End If
                    skip = skip - 1
                End While
            End Using
            Return CStr(values.Substring(1))
        End Function

        Private Sub RaiseMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent GridMouseDown(sender, e)
        End Sub

        Private Sub RaiseMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent GridMouseUp(sender, e)
        End Sub

        Private Sub RaiseMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            RaiseEvent GridMouseMove(sender, e)
        End Sub

        Private Sub RaiseColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
            RaiseEvent GridColumnHeaderMouseClick(sender, e)
        End Sub

        Public Sub RefreshControlState()
            If PagingEnabled Then
                LoadWorker.WorkerReportsProgress = True
                LoadWorker.WorkerSupportsCancellation = True
                If Not LoadWorker.IsBusy Then
                    IntervalTimer.Enabled = False
                    ProgressIndicator1.Start()
                    Panel5.Visible = True
                    _rowOffset = 0
                    _currentPage = 1
                    _pageCount = 0
                    LoadWorker.RunWorkerAsync()
                End If
            Else
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                If Not BackgroundWorker2.IsBusy Then
                    IntervalTimer.Enabled = False
                    ProgressIndicator1.Start()
                    Panel5.Visible = True
                    BackgroundWorker2.RunWorkerAsync()
                End If
            End If
        End Sub

        Public Sub RebindData()
            Try
                DataGridView1.DataSource = Nothing
            Catch ex As Exception
            End Try
            If PagingEnabled Then
                LoadWorker.WorkerReportsProgress = True
                LoadWorker.WorkerSupportsCancellation = True
                If Not LoadWorker.IsBusy Then
                    IntervalTimer.Enabled = False
                    ProgressIndicator1.Start()
                    Panel5.Visible = True
                    _rowOffset = 0
                    _currentPage = 1
                    _pageCount = 0
                    LoadWorker.RunWorkerAsync()
                End If
            Else
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                If Not BackgroundWorker2.IsBusy Then
                    IntervalTimer.Enabled = False
                    ProgressIndicator1.Start()
                    Panel5.Visible = True
                    BackgroundWorker2.RunWorkerAsync()
                End If
            End If
        End Sub

        Public Sub SetConnection(ByVal connection As OleDbConnection)
            _dbConnection = connection
        End Sub

        Public Sub ResetView()
            ProgressIndicator1.Start()
            Panel5.Visible = True
        End Sub

        Public Sub EnableEditing()
            IntervalTimer.Enabled = True
        End Sub

    End Class
End Namespace
