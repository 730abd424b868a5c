' Stand-in for two more of the obfuscator's runtime hooks, called by MessageDialogs.MessageDialog
' (dnn) and MainUi.MainForm (RegisterForm). Like those in ObfuscatorHooks.vb, they do nothing.
Public Module ObfuscatorHooksTools
    Public Sub dnn(instance As Object)
    End Sub
    Public Sub RegisterForm(instance As Object)
    End Sub
End Module
