' Holds a session's public fields; the constructor zeroes or empties each one and stamps the
' creation time.
Namespace App.Session
Class SessionInfo
    Public Sequence As Long
    Public Label
    Public Token
    Public Rate As Double
    Public Offset As Double
    Public Created As Date
    Public Owner
    Sub New()
        Sequence = 0
        Label = ""
        Token = ""
        Rate = 0
        Offset = 0
        ' The timestamp is formatted to whole seconds before it is stored as a Date.
        Created = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Owner = ""
    End Sub
End Class
End Namespace
