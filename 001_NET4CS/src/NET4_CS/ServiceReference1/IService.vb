' Declares the service contract that a WCF client proxy uses: two request-reply operations, each
' mapped by its Action and ReplyAction to the matching SOAP messages.
Option Strict On
Option Explicit On


Namespace NET4_CS.ServiceReference1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReference1.IService")>  _
    Public Interface IService
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetData", ReplyAction:="http://tempuri.org/IService/GetDataResponse")>  _
        Function GetData(ByVal value As Integer) As String
        
        ''' <summary>
        ''' CompositeType travels in both directions, so it is serialized into the request and
        ''' deserialized from the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/IService/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType
    End Interface
    
End Namespace
