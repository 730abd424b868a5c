Namespace StateModel
Friend Class RuntimeState
    Public Revision As Long = 0
    Public Label As Object = ""
End Class
End Namespace
