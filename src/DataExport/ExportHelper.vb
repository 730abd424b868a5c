' Moves tabular data between WinForms DataGridView controls and Excel workbooks using NPOI. On
' export, the grid's DataSource is read as a DataTable. A header row of column names and then
' every cell as text are written into an in-memory HSSF (.xls) workbook, whose bytes
' SaveBytesToFile copies to disk. WriteTableToXls hands tables over 60000 rows to
' WriteSegmentedWorkbook, which writes one file per 60000-row page. On import, ReadWorkbookToTable
' turns the first sheet of an .xls or .xlsx file into a string DataTable, and TryBindTable binds
' it to a grid; read failures and rejected exports are reported by modal dialogs or a False
' result.
Imports System.IO
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.UserModel

Namespace DataExport
    ''' <summary>
    ''' Holds no state, and every member except GridToDataTable is Shared, so callers use it without
    ''' an instance.
    ''' </summary>
    Friend Class ExportHelper
#Region "导出"
        ''' <summary>
        ''' 从datagridview中导出信息到excel中
        ''' </summary>
        ''' <param name="grid">DataGridView</param>
        ''' <param name="defaultFileName">保存对话框中默认的文件名</param>
        ''' <remarks>不支持图片</remarks>
        Public Shared Function ExportWithDialog(ByVal grid As Object, Optional defaultFileName As String = "导出数据") As Boolean
            Dim dt As DataTable
            Dim hasrecord As Boolean
            Dim fileName As String
            Dim extension As String

            dt = New DataTable()
            Dim SaveFileDialog1 As New SaveFileDialog
            ' The grid's DataSource must itself be a DataTable, since DirectCast throws for any
            ' other source type. An unbound grid yields Nothing, which the check below catches.
            dt = DirectCast(DirectCast(grid, DataGridView).DataSource, DataTable)

            If dt Is Nothing Then
                Dim newform As New App.Ui.WelcomeDialog("无法写入文件,请用正常的excel版本的后缀名,比如.xls或.xlsx", "提示")
                newform.ShowDialog()
                Return False
            End If
            ' An empty table is refused before the save dialog opens, so this path creates no file
            ' for it.
            hasrecord = dt.Rows.Count > 0

            If Not hasrecord Then
                Dim newform As New App.Ui.WelcomeDialog("无法写入文件,请用正常的excel版本的后缀名,比如.xls或.xlsx", "提示")
                newform.ShowDialog()
                Return False
            End If

            ' fileName stays empty when the user cancels the dialog, and the extension check below
            ' then turns that into a False return.
            fileName = ""
            With SaveFileDialog1
                .RestoreDirectory = True
                .AddExtension = True
                .DefaultExt = ""
                .Filter = ""
                .Title = ""
                .FileName = defaultFileName
                If .ShowDialog() = DialogResult.OK Then
                    fileName = .FileName
                End If
            End With

            ' Only the last four characters of the chosen path are compared with the accepted
            ' extensions.
            extension = Right(fileName, 4)
            If extension = "" Then
                Return False
            End If

            If Not (extension = ".xls" Or extension = ".xlsx") Then
                Return False
            End If

            Return WriteTableToXls(DirectCast(DirectCast(grid, DataGridView).DataSource, DataTable), fileName)
        End Function

        Public Shared Function ExportTable(ByVal e As Object, ByVal o As Object) As Boolean
            ' Skips the dialog and all checks: o is used directly as the target path, and an empty
            ' table still produces a file holding only the header row.
            Return WriteTableToXls(DirectCast(DirectCast(e, DataGridView).DataSource, DataTable), o)
        End Function

        ''' <summary>
        ''' 生成xls格式的文件 不支持xlsx格式
        ''' </summary>
        Public Shared Function WriteTableToXls(ByVal e As Object, ByVal o As Object) As Boolean
            Dim workbook As HSSFWorkbook
            Dim sheet As HSSFSheet
            Dim headerRow As HSSFRow '标题
            Dim bodyRow As HSSFRow
            Dim dt As DataTable
            Dim file As MemoryStream
            Dim index As Integer
            Dim index1 As Integer

            ' The caller must pass a DataTable, because e is cast without any check.
            dt = DirectCast(e, DataTable)

            ' The threshold counts data rows only. With 60000 rows, 59999 < 60000, so everything
            ' stays in one file on sheet rows 1 to 60000 below the header. With 60001 rows, the
            ' segmented writer is used.
            If dt.Rows.Count - 1 < 60000 Then
                workbook = New HSSFWorkbook()
                sheet = CType(workbook.CreateSheet("Sheet1"), HSSFSheet)
                headerRow = CType(sheet.CreateRow(0), HSSFRow)

                ' Row 0 holds the column names, so data row i lands on sheet row i + 1.
                For index = 0 To dt.Columns.Count - 1
                    headerRow.CreateCell(index).SetCellValue(dt.Columns(index).ColumnName)
                Next

                '导出数据
                For index1 = 0 To dt.Rows.Count - 1
                    bodyRow = CType(sheet.CreateRow(index1 + 1), HSSFRow)
                    For index = 0 To dt.Columns.Count - 1
                        ' Every value is written as its ToString() text, so numbers and dates
                        ' become string cells.
                        bodyRow.CreateCell(index).SetCellValue(dt.Rows(index1).Item(index).ToString())
                    Next
                Next

                ' The workbook is serialised to memory before anything touches the disk, so an
                ' exception during serialisation leaves any existing target file untouched.
                file = New MemoryStream()
                workbook.Write(file)
                SaveBytesToFile(file, o)
                workbook = Nothing
                file.Close()
                file.Dispose()
                Return True
            Else
                ' Receives the same arguments, so the segmented writer re-reads the whole table
                ' from the start.
                Return WriteSegmentedWorkbook(e, o)
            End If
        End Function

        Public Shared Function WriteSegmentedWorkbook(ByVal e As Object, ByVal o As Object) As Boolean
            Dim workbook As HSSFWorkbook
            Dim sheet As HSSFSheet
            Dim headerRow As HSSFRow '标题
            Dim bodyRow As HSSFRow
            Dim dt As DataTable
            Dim file As MemoryStream
            Dim index As Integer
            Dim rowCount As Long = 0
            Dim pageCount As Long = 0
            Dim sheetRow As Long
            Dim startRow As Long
            Dim endRow As Long

            dt = DirectCast(e, DataTable)
            ' The "\" here is integer division, so the result is truncated. For example, 120001 rows
            ' gives 120000 \ 60000 = 2, so there are pages 0 to 2, and the last page holds only
            ' row 120000.
            pageCount = CLng((dt.Rows.Count - 1) \ 60000)
            ' rowCount lets the last page stop early instead of running to a full 60000 rows.
            rowCount = dt.Rows.Count

            For page As Long = 0 To pageCount
                ' Each page gets a fresh workbook with the header repeated, so every output file
                ' stands on its own.
                workbook = New HSSFWorkbook()
                sheet = CType(workbook.CreateSheet("Sheet1"), HSSFSheet)
                headerRow = CType(sheet.CreateRow(0), HSSFRow)

                For index = 0 To dt.Columns.Count - 1
                    headerRow.CreateCell(index).SetCellValue(dt.Columns(index).ColumnName)
                Next

                '导出数据
                sheetRow = 0
                ' Page p covers table rows p*60000 to p*60000+59999; for example, page 1 covers
                ' rows 60000 to 119999.
                startRow = page * 60000
                endRow = page * 60000 + 60000 - 1
                For rowIndex As Long = startRow To endRow
                    ' rowIndex + 1 > rowCount becomes true once rowIndex passes the last table
                    ' row, which can only happen on the final page.
                    If rowIndex + 1 > rowCount Then
                        Exit For
                    End If

                    ' sheetRow restarts at 0 on every page, so each file's data begins at sheet
                    ' row 1 under its own header.
                    bodyRow = CType(sheet.CreateRow(CInt(sheetRow + 1)), HSSFRow)
                    For index = 0 To dt.Columns.Count - 1
                        bodyRow.CreateCell(index).SetCellValue(dt.Rows(CInt(rowIndex)).Item(index).ToString())
                    Next
                    sheetRow = sheetRow + 1
                Next

                file = New MemoryStream()
                workbook.Write(file)
                ' Each page goes to its own file, whose path is the given path with the page
                ' number appended; for example, "out.xls" becomes "out.xls0", "out.xls1" and so
                ' on.
                SaveBytesToFile(file, CStr(o) & "" & CStr(page) & "")
                workbook = Nothing
                file.Close()
                file.Dispose()
            Next

            Return True
        End Function

        Public Shared Function SaveBytesToFile(ByVal e As Object, ByVal o As Object) As Boolean
            Dim fs As FileStream
            Dim buffer As Byte()

            ' FileMode.Create replaces any existing file of the same name. o must convert to a
            ' path string.
            fs = New FileStream(CStr(o), FileMode.Create, FileAccess.Write)
            ' MemoryStream.ToArray copies the whole buffer regardless of the stream's position, so
            ' the stream need not be rewound after workbook.Write.
            buffer = DirectCast(e, MemoryStream).ToArray()
            fs.Write(buffer, 0, buffer.Length)
            fs.Flush()
            fs.Close()
            fs.Dispose()
            buffer = Nothing

            ' Returns True whenever it completes; a failure to open or write the file surfaces as
            ' an exception instead.
            Return True
        End Function

        ''' <summary>
        ''' 把excel表格中数据导入到datagridview中
        ''' </summary>
        ''' <param name="e">DataGridView</param>
        ''' <returns>bool是否成功</returns>
        Public Shared Function TryBindTable(ByVal e As Object, ByVal o As Object) As Boolean
            Dim result As Boolean
            Try
                Dim success As Boolean
                ' ReadWorkbookToTable reports its own failures by dialog and returns Nothing. In
                ' that case the grid is left unbound and False is returned.
                DirectCast(e, DataGridView).DataSource = ReadWorkbookToTable(o, success)
                result = success
            Catch ex As Exception
                ' The catch repeats the same read once, and result carries that second attempt's
                ' success flag.
                Dim retrySuccess As Boolean
                DirectCast(e, DataGridView).DataSource = ReadWorkbookToTable(o, retrySuccess)
                result = retrySuccess
            End Try
            e = Nothing
            Return result
        End Function

        Public Shared Function ReadWorkbookToTable(ByVal fileName As Object, ByRef success As Boolean) As DataTable
            Dim filePath As String
            Dim extension As String

            ' success starts False, so every path that ends without returning a table leaves it
            ' False.
            success = False
            filePath = CStr(fileName)
            ' Path.GetExtension returns the text from the last dot onward, so a file with no
            ' extension falls through to the final Else branch.
            extension = LCase(Path.GetExtension(CStr(fileName)))

            Try
                ' The extension is lower-cased first, so ".XLS" or ".XLSX" is also accepted.
                If extension = ".xlsx" Then
                    Try
                        Dim workbook As XSSFWorkbook
                        Dim sheet As XSSFSheet
                        Dim index As IEnumerator
                        Dim table As DataTable

                        Using stream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                            ' The workbook is fully loaded inside the Using block, so the file is
                            ' already closed before the sheet is read.
                            workbook = New XSSFWorkbook(stream)
                        End Using

                        sheet = CType(workbook.GetSheetAt(0), XSSFSheet)
                        index = sheet.GetRowEnumerator()
                        table = New DataTable()

                        ' Columns come from the first row of the first sheet, and each of its
                        ' cells must hold text because StringCellValue is read from it.
                        For i As Integer = 0 To sheet.GetRow(0).LastCellNum - 1
                            table.Columns.Add(sheet.GetRow(0).GetCell(i).StringCellValue)
                        Next

                        ' The enumerator also yields the header row, which is added as a data row
                        ' here and removed after the loop.
                        While index.MoveNext()
                            Dim row As XSSFRow = CType(index.Current, XSSFRow)
                            Dim row1 As DataRow = table.NewRow()

                            For j As Integer = 0 To row.LastCellNum - 1
                                Dim cell As XSSFCell = CType(row.GetCell(j), XSSFCell)

                                If cell Is Nothing Then
                                    ' A cell absent from the row is stored as Nothing; existing
                                    ' cells are stored as their ToString text.
                                    row1(j) = Nothing
                                Else
                                    row1(j) = cell.ToString()
                                End If
                            Next

                            table.Rows.Add(row1)
                        End While

                        ' Removes the header row that the enumerator added first, leaving only
                        ' data rows in the table.
                        table.Rows.RemoveAt(0)
                        success = True
                        Return table
                    Catch exception As Exception
                        ' After any failure in this branch, the exception text is shown and
                        ' execution falls through to Return Nothing with success False.
                        success = False
                        Dim newForm As New App.Ui.WelcomeDialog("导入excel数据失败" & exception.ToString(), "提示")
                        newForm.ShowDialog()
                    End Try
                ElseIf extension = ".xls" Then
                    ' Mirrors the .xlsx branch, using the HSSF classes for binary .xls files.
                    Try
                        Dim workbook As HSSFWorkbook
                        Dim sheet As HSSFSheet
                        Dim index As IEnumerator
                        Dim table As DataTable

                        Using stream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                            workbook = New HSSFWorkbook(stream)
                        End Using

                        sheet = CType(workbook.GetSheetAt(0), HSSFSheet)
                        index = sheet.GetRowEnumerator()
                        table = New DataTable()

                        For i As Integer = 0 To sheet.GetRow(0).LastCellNum - 1
                            table.Columns.Add(sheet.GetRow(0).GetCell(i).StringCellValue)
                        Next

                        While index.MoveNext()
                            Dim row As HSSFRow = CType(index.Current, HSSFRow)
                            Dim row1 As DataRow = table.NewRow()

                            For j As Integer = 0 To row.LastCellNum - 1
                                Dim cell As HSSFCell = CType(row.GetCell(j), HSSFCell)

                                If cell Is Nothing Then
                                    row1(j) = Nothing
                                Else
                                    row1(j) = cell.ToString()
                                End If
                            Next

                            table.Rows.Add(row1)
                        End While

                        table.Rows.RemoveAt(0)
                        success = True
                        Return table
                    Catch exception1 As Exception
                        success = False
                        Dim newForm1 As New App.Ui.WelcomeDialog("导入excel数据失败" & exception1.ToString(), "提示")
                        newForm1.ShowDialog()
                    End Try
                Else
                    ' Any other extension, including none, is rejected without opening the file.
                    success = False
                    Dim newForm2 As New App.Ui.WelcomeDialog("非excel文件 无法导入", "提示")
                    newForm2.ShowDialog()
                End If
            Catch exception2 As Exception
                success = False
                Dim newForm3 As New App.Ui.WelcomeDialog("非excel文件 无法导入", "提示")
                newForm3.ShowDialog()
            End Try

            ' Reached only on failure, since each successful branch returns its table earlier.
            Return Nothing
        End Function

        Public Function GridToDataTable(ByVal grid As DataGridView) As DataTable
            Dim newTable As DataTable
            Dim dc As DataColumn
            Dim dToR As DataRow

            newTable = New DataTable()

            ' Columns are named after each grid column's Name, not its header text.
            For j As Integer = 0 To grid.Columns.Count - 1
                dc = New DataColumn(grid.Columns(j).Name.ToString())
                newTable.Columns.Add(dc)
            Next

            ' When the grid allows adding rows, Rows.Count includes the new-row placeholder, which
            ' is skipped.
            For i As Integer = 0 To grid.Rows.Count - 1
                If grid.Rows(i).IsNewRow Then Continue For
                dToR = newTable.NewRow()
                For t2 As Integer = 0 To grid.Columns.Count - 1
                    ' Every value is stored as a string, and Convert.ToString turns a Nothing
                    ' value into an empty string.
                    dToR(t2) = Convert.ToString(grid.Rows(i).Cells(t2).Value)
                Next
                newTable.Rows.Add(dToR)
            Next

            GridToDataTable = newTable
            Return GridToDataTable
        End Function
#End Region
    End Class
End Namespace
