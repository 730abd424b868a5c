' Declares a partial Form subclass and a class with two public fields.
Namespace RecordBrowser
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

End Class
End Namespace

Namespace Workflow
Friend Class StartupRunner

    Public Ticks As Long = 0
    ''' <summary>
    ''' Typed Object, so any value fits; it starts as an empty string.
    ''' </summary>
    Public Payload As Object = ""

End Class
End Namespace
