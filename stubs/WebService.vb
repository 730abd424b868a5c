' Stand-in for the maker's web service reference (Servicephp.BSService.Module1.ws), which the
' password change calls. The service is the maker's and is not rebuilt, and no endpoint for it is
' configured, so building the client throws and the caller takes its own failure path.
Namespace Servicephp.BSService
Friend Module Module1
    Friend ReadOnly Property ws As ServiceClients.CalculatorClient
        Get
            Return New ServiceClients.CalculatorClient()
        End Get
    End Property
End Module
End Namespace
