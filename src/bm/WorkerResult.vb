Namespace bm
''' <summary>
''' A stock row of the local database: the row id, six key texts that find the row, five amounts
''' (Amount1 is the stock quantity) and four texts, in the column order that
''' DataAccess6.AccessDataGateway reads and writes.
''' </summary>
Friend Class WorkerResult
    Public Id As Long
    Public Key1 As Object
    Public Key2 As Object
    Public Key3 As Object
    Public Key4 As Object
    Public Key5 As Object
    Public Amount1 As Double
    Public Key6 As Object
    Public Amount2 As Double
    Public Amount3 As Double
    Public Amount4 As Double
    Public Text1 As Object
    Public Text2 As Object
    Public Text3 As Object
    Public Amount5 As Double
    Public Text4 As Object

    Public Sub New()
        Id = 0
        Key1 = ""
        Key2 = ""
        Key3 = ""
        Key4 = ""
        Key5 = ""
        Amount1 = 0
        Key6 = ""
        Amount2 = 0
        Amount3 = 0
        Amount4 = 0
        Text1 = ""
        Text2 = ""
        Text3 = ""
        Amount5 = 0
        Text4 = ""
    End Sub
End Class
End Namespace
