' Stand-in for SideSingleTemplate.MDImportData, the outside template library (a DLL that is not in the
' source) that reads a receipt print template for the counter sale page and the receipt history.
' The designer that writes these templates is absent too, so the file format is this stand-in's
' own: a first line "width,height" (the page), then one item a line, tab-separated: kind, field,
' text, x, y, width, height, font name, font size, line x1, y1, x2, y2.
Namespace SideSingleTemplate
    Friend Class MDImportData
        Private _size As Size
        Private ReadOnly _items As New List(Of String())

        Public Sub IntLoad()
            _size = Size.Empty
            _items.Clear()
        End Sub

        Public Function InPutData(fileName As String) As Boolean
            If Not IO.File.Exists(fileName) Then Return False
            Dim lines As String() = IO.File.ReadAllLines(fileName)
            If lines.Length = 0 Then Return False
            Dim page As String() = lines(0).Split(","c)
            _size = New Size(CInt(page(0)), CInt(page(1)))
            For i As Integer = 1 To lines.Length - 1
                If lines(i).Trim() <> "" Then _items.Add(lines(i).Split(ControlChars.Tab))
            Next
            Return True
        End Function

        Public Function GetSize() As Size
            Return _size
        End Function

        Public Function GetZongShu() As Long
            Return _items.Count
        End Function

        ''' <summary>Item index (from 1) into the ControlInfo slots the callers pass.</summary>
        Public Sub GetOneData(ByRef location As Point, ByRef size As Size, ByRef font As Font, ByRef kind As String, ByRef source As String,
                              ByRef text As String, ByRef extra As Boolean, ByRef lineStart As Point, ByRef lineEnd As Point, ByRef picture As Image, index As Long)
            Dim f As String() = _items(CInt(index) - 1)
            kind = f(0)
            source = f(1)
            text = f(2)
            location = New Point(CInt(f(3)), CInt(f(4)))
            size = New Size(CInt(f(5)), CInt(f(6)))
            font = New Font(f(7), CSng(Val(f(8))))
            lineStart = New Point(CInt(f(9)), CInt(f(10)))
            lineEnd = New Point(CInt(f(11)), CInt(f(12)))
            extra = True
            picture = Nothing
        End Sub
    End Class
End Namespace
