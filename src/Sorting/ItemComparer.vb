' Orders SortItem objects for a sort. Column 1 compares names as text, any other column compares
' amounts converted to Double, and the direction given at construction flips the sign for
' descending.
Imports Models

Namespace Sorting
Friend Class ItemComparer
    Implements IComparer

    Private columnIndex As Integer
    Private sortOrder As System.ComponentModel.ListSortDirection

    Public Sub New(ByVal e As Integer, ByVal o As System.ComponentModel.ListSortDirection)
        columnIndex = e
        sortOrder = o
    End Sub

    Public Function Compare(ByVal e As Object, ByVal o As Object) As Integer Implements IComparer.Compare
        Dim first As SortItem = e
        Dim second As SortItem = o

        If (columnIndex = 1) Then Return Me.CompareText(first.GetName(), second.GetName())
        ' CDbl makes amounts sort by value: ascending, "3" against "12" gives 3 < 12 and returns
        ' -1, where text order would put "12" first. A non-numeric amount makes CDbl throw.
        Return Me.CompareNumbers(CDbl(first.GetAmount()), CDbl(second.GetAmount()))
    End Function

    Private Function CompareText(ByVal e As String, ByVal o As String) As Integer
        ' String.Compare gives a negative, zero or positive result, and multiplying by -1 reverses
        ' it for descending.
        Return String.Compare(e, o) * If((sortOrder = System.ComponentModel.ListSortDirection.Ascending), 1, -1)
    End Function

    Private Function CompareDates(ByVal e As DateTime, ByVal o As DateTime) As Integer

        If (e > o) Then
            If (sortOrder = System.ComponentModel.ListSortDirection.Ascending) Then
                Return 1
            End If

            Return -1
        ElseIf (e < o) Then
            If (sortOrder = System.ComponentModel.ListSortDirection.Ascending) Then
                Return -1
            End If

            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Equal values return 0 in either direction; otherwise the sign follows value order when
    ''' ascending and is reversed when descending.
    ''' </summary>
    Private Function CompareNumbers(ByVal e As Double, ByVal o As Double) As Integer

        If (e > o) Then
            If (sortOrder = System.ComponentModel.ListSortDirection.Ascending) Then
                Return 1
            End If

            Return -1
        ElseIf (e < o) Then
            If (sortOrder = System.ComponentModel.ListSortDirection.Ascending) Then
                Return -1
            End If

            Return 1
        Else
            Return 0
        End If

    End Function

End Class
End Namespace
