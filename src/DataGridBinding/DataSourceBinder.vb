' Builds a table view of a bound data source, as a list of column names plus one row record per
' source row. The data source can be a DataSet or DataTable, an IList of objects or a grid
' control. The constructor stores the source and member path and then calls Build, which
' dispatches on the source's runtime type to one loader. Each loader replaces ColumnNames and Rows
' with new ArrayLists, so Rows can be re-sorted later with SortRows.
Imports System.ComponentModel
Imports System.Reflection

Namespace DataGridBinding
    Friend Partial Class DataSourceBinder
        Private dataSource As Object
        Private memberPath As Object
        Public ColumnNames As Object
        Public Rows As Object

        ''' <summary>
        ''' Build reads dataSource and memberPath, so both must be assigned before it runs at the
        ''' end.
        ''' </summary>
        Public Sub New(source As Object, member As String)
            InitializeStaticState()
            oru(Me)
            dataSource = source
            memberPath = member
            Build()
        End Sub

        Public Function GetMemberPath() As String
            Return DirectCast(memberPath, String)
        End Function

        Public Function GetDataSource() As Object
            Return dataSource
        End Function

        ''' <summary>
        ''' The three checks are independent If blocks, not ElseIf. A source of any other type
        ''' matches none of them, so Build assigns neither ColumnNames nor Rows.
        ''' </summary>
        Private Sub Build()
            Dim isListSource As Boolean
            Dim isList As Boolean
            Dim isGrid As Boolean
            isListSource = TypeOf dataSource Is DataSet OrElse TypeOf dataSource Is DataTable
            If isListSource Then
                LoadFromDataSet()
            End If
            isList = TypeOf dataSource Is IList
            If isList Then
                LoadFromList()
            End If
            isGrid = TypeOf dataSource Is Controls5.GridView
            If isGrid Then
                LoadFromGrid()
            End If
        End Sub

        ''' <summary>
        ''' Values are added in column order, so each record's values line up by index with
        ''' ColumnNames.
        ''' </summary>
        Private Sub LoadFromDataSet()
            ColumnNames = New ArrayList
            Rows = New ArrayList
            Dim table As DataTable
            If TypeOf dataSource Is DataTable Then
                table = DirectCast(dataSource, DataTable)
            Else
                ' For a DataSet, memberPath is used as the name of the table to read.
                table = DirectCast(dataSource, DataSet).Tables(DirectCast(memberPath, String))
            End If
            For Each column As DataColumn In table.Columns
                DirectCast(ColumnNames, ArrayList).Add(column.ColumnName)
            Next
            For Each row As DataRow In table.Rows
                Dim record As New Grid.RowRecord(Me, row)
                For i As Integer = 0 To DirectCast(ColumnNames, ArrayList).Count - 1
                    record.oqz(row(i))
                Next
                DirectCast(Rows, ArrayList).Add(record)
            Next
        End Sub

        Private Sub LoadFromGrid()
            ColumnNames = New ArrayList
            Rows = New ArrayList
            Dim grid As Controls5.GridView = DirectCast(dataSource, Controls5.GridView)
            For Each column As DataGridViewColumn In grid.Columns
                DirectCast(ColumnNames, ArrayList).Add(column.Name)
            Next
            For Each row As Data7.BoundGridRow In grid.Rows
                ' Rows that are flagged, and the grid's new-row placeholder, are left out of Rows.
                If Not row.IsFlagged AndAlso Not row.IsNewRow Then
                    Dim record As New Grid.RowRecord(Me, row)
                    For i As Integer = 0 To DirectCast(ColumnNames, ArrayList).Count - 1
                        record.oqz(row.Cells(i).Value)
                    Next
                    DirectCast(Rows, ArrayList).Add(record)
                End If
            Next
        End Sub

        Private Sub LoadFromList()
            ColumnNames = New ArrayList
            Rows = New ArrayList
            Dim list As IList = DirectCast(dataSource, IList)
            ' An empty list gives empty ColumnNames and Rows, because columns come from the first
            ' item.
            If list.Count = 0 Then
                Return
            End If
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.GetProperty
            Dim properties As PropertyInfo() = list(0).GetType().GetProperties()
            ' Indexed properties are dropped because they cannot be read without arguments.
            properties = Array.FindAll(properties, Function(p As PropertyInfo) p.GetIndexParameters().Length = 0)
            For Each prop As PropertyInfo In properties
                DirectCast(ColumnNames, ArrayList).Add(prop.Name)
            Next
            For Each item As Object In list
                Dim record As New Grid.RowRecord(Me, item)
                For Each prop As PropertyInfo In properties
                    ' Properties are found by name on each item's own type. For two items that
                    ' each have Name and Age, ColumnNames is {"Name","Age"} and each record gets
                    ' two values in that order.
                    Dim value As Object = item.GetType().InvokeMember(prop.Name, flags, Nothing, item, Nothing)
                    record.oqz(value)
                Next
                DirectCast(Rows, ArrayList).Add(record)
            Next
        End Sub

        ''' <summary>
        ''' Only the order of Rows changes, and ColumnNames is left as it is.
        ''' </summary>
        Public Sub SortRows(comparer As IComparer)
            DirectCast(Rows, ArrayList).Sort(New Global.Comparison.ComparerWrapper(comparer))
        End Sub

        Friend Shared Sub InitializeStaticState()
            Host.StartupHelper.ahcu()
        End Sub
    End Class
End Namespace
