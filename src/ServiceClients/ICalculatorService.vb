Namespace m
''' <summary>The web service contract that CalculatorClient calls: one operation joining two strings into a reply.</summary>
<System.ServiceModel.ServiceContract()>
Friend Interface ICalculatorService
    <System.ServiceModel.OperationContract()>
    Function Add(ByVal first As String, ByVal second As String) As String
End Interface
End Namespace
