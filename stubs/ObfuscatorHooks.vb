' Stand-in for the obfuscator's runtime hooks that the files still call. They do nothing.
Namespace Host
Public Class StartupHelper
    Public Shared Sub ahcu()
    End Sub
    Public Shared Sub Run()
    End Sub
    Public Shared Sub Start()
    End Sub
    Public Shared Sub Initialize()
    End Sub
End Class
End Namespace

Namespace hi
Public Class StartupHelper
    Inherits Host.StartupHelper
End Class
End Namespace

Public Module ObfuscatorHooks
    Public Sub RegisterInstance(instance As Object)
    End Sub
    Public Sub InitializeInstance(instance As Object)
    End Sub
    Public Sub Attach(instance As Object)
    End Sub
    Public Sub Prepare(instance As Object)
    End Sub
    Public Sub tad(instance As Object)
    End Sub
    Public Sub adbu(instance As Object)
    End Sub
    Public Sub PrepareControl(instance As Object)
    End Sub
    Public Sub ApplyDefaults(instance As Object)
    End Sub
    Public Sub onq(instance As Object)
    End Sub
    Public Sub cyx(instance As Object)
    End Sub
    Public Sub lyk(instance As Object)
    End Sub
    Public Sub AttachInstance(instance As Object)
    End Sub
    Public Sub Register(instance As Object)
    End Sub
    Public Sub ssw(instance As Object)
    End Sub
    Public Sub dnn(instance As Object)
    End Sub
    Public Sub RegisterForm(instance As Object)
    End Sub
End Module
