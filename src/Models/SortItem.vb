' Holds an amount and a name as strings, set through the constructor or the setters. The amount
' stays text here and is only parsed as a number by the comparer.
Namespace Models
Friend Class SortItem

    Private amountValue As String
    Private nameValue As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal amount As String, ByVal name As String)
        amountValue = amount
        nameValue = name
    End Sub

    Public Function GetAmount() As String
        Return amountValue
    End Function

    Public Sub SetAmount(ByVal value As String)
        amountValue = value
    End Sub

    Public Function GetName() As String
        Return nameValue
    End Function

    Public Sub SetName(ByVal value As String)
        nameValue = value
    End Sub
End Class
End Namespace
