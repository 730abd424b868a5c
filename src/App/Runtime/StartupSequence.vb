Namespace App.Runtime
''' <summary>
''' An order line row, in the column order ReportData.OleDbQueries reads and writes.
''' </summary>
Friend Class StartupSequence
    Public Id As Long
    Public Code As Object
    Public Title As Object
    Public Prefix As Object
    Public Suffix As Object
    Public Notes As Object
    Public Category As Object
    Public Scale As Double
    Public Unit As Object
    Public Count As Double
    Public Price As Double
    Public Total As Double
    Public Balance As Double

    Public Sub New()
        Id = 0
        Code = ""
        Title = ""
        Prefix = ""
        Suffix = ""
        Notes = ""
        Category = ""
        Scale = 0
        Unit = ""
        Count = 0
        Price = 0
        Total = 0
        Balance = 0
    End Sub
End Class
End Namespace
