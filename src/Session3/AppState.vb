' Holds a Position that starts at 0 and a Title that starts empty.
Namespace Session3
Friend Class AppState
    Public Position As Long
    Public Title As Object

    Public Sub New()
        Position = 0
        Title = ""
    End Sub
End Class
End Namespace
