Namespace App
''' <summary>
''' The other names the data classes give the local (OLE DB) gateway: Gateway and dtz are the
''' Database gateway itself.
''' </summary>
Partial Friend Module AppStartup
    Public ReadOnly Property Gateway As Object
        Get
            Return Database
        End Get
    End Property

    Public ReadOnly Property dtz As Object
        Get
            Return Database
        End Get
    End Property
End Module
End Namespace
