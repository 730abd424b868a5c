Imports System.ComponentModel

Namespace dd
''' <summary>
''' Orders grid rows by the text of a single cell. The position and direction are fixed when the
''' comparer is built.
''' </summary>
Friend Class CellValueComparer
    Implements IComparer

    Private direction As ComponentModel.ListSortDirection
    ''' <summary>
    ''' Zero-based column index, read from both rows on every comparison.
    ''' </summary>
    Private col As Int32

    Public Sub New(ByVal column As Int32, ByVal direction As ListSortDirection)

        Me.col = column
        Me.direction = direction

    End Sub


    ''' <summary>
    ''' The result is negative, zero or positive, following String.Compare's culture-sensitive
    ''' ordering of the two cell texts.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        ' Any item that is not a BoundGridRow makes CType throw an InvalidCastException.
        Dim row1 As Data7.BoundGridRow = CType(x, Data7.BoundGridRow)
        Dim row2 As Data7.BoundGridRow = CType(y, Data7.BoundGridRow)

        ' Both values are compared as text, so "10" sorts before "9".
        Dim CompareResult As Integer = String.Compare(row1.Cells(Me.col).Value.ToString(), row2.Cells(Me.col).Value.ToString())

        'mark 如果是倒序, * -1, 得出的结果就反转了.
        Return CompareResult * If(Me.direction = ComponentModel.ListSortDirection.Ascending, 1, -1)

    End Function
End Class
End Namespace

Namespace de
''' <summary>
''' Orders DataRow objects by the text of the field at one column position.
''' </summary>
Friend Class DataRowComparer
    Implements IComparer

    Private direction As ComponentModel.ListSortDirection
    Private col As Int32

    Public Sub New(ByVal column As Int32, ByVal direction As ListSortDirection)

        Me.col = column
        Me.direction = direction

    End Sub


    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        ' A null field holds DBNull.Value, whose ToString gives an empty string. Such rows
        ' therefore come first when ascending and last when descending.
        Dim row1 As DataRow = CType(x, DataRow)
        Dim row2 As DataRow = CType(y, DataRow)

        ' Both values are compared as text, so numeric columns sort by characters. For example,
        ' "100" sorts before "20".
        Dim CompareResult As Integer = String.Compare(row1(Me.col).ToString(), row2(Me.col).ToString())

        'mark 如果是倒序, * -1, 得出的结果就反转了.
        Return CompareResult * If(Me.direction = ComponentModel.ListSortDirection.Ascending, 1, -1)

    End Function
End Class
End Namespace
