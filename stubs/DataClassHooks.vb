' Stand-in for three more of the obfuscator's runtime hooks, called by the constructors of data
' classes (App.Data5.DataAccess15, Checks.OleDbRecordLoader, SupplierLedger.SupplierDatabase). Like
' those in ObfuscatorHooks.vb, they do nothing.
Public Module DataClassHooks
    Public Sub AttachInstance(instance As Object)
    End Sub
    Public Sub Register(instance As Object)
    End Sub
    Public Sub ssw(instance As Object)
    End Sub
End Module
