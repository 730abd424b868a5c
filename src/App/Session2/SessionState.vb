' Plain holder for a Long counter that starts at zero and a loosely typed label.
Namespace App.Session2
    Friend Class SessionState
        Public Counter As Long = 0
        Public Label As Object = ""
    End Class
End Namespace
