' Typed client proxy for a calculator service contract, built on the framework's ClientBase. Its
' constructors pass through to ClientBase, which picks the endpoint from configuration by name or
' from an explicit binding and address, and each contract call is forwarded to the underlying
' channel.
Option Strict Off
Option Explicit On

Namespace ServiceClients
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Friend Class CalculatorClient
    Inherits System.ServiceModel.ClientBase(Of m.ICalculatorService)
    Implements m.ICalculatorService
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Sends both operands as strings and returns the channel's reply string as is. Faults and
    ''' communication errors raised by the channel reach the caller.
    ''' </summary>
    Public Function Add(ByVal first As String, ByVal second As String) As String Implements m.ICalculatorService.Add
        Return MyBase.Channel.Add(first, second)
    End Function
End Class
End Namespace
