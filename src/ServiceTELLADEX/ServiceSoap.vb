' Declares the WCF service contract for a SOAP service that reads and sets a promo member count.
' Each operation sends one request message and receives one response message.
Namespace ServiceTELLADEX
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceTELLADEX.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Each Action URI must match the action the service dispatches on. ReplyAction "*" leaves
        ''' the reply action unchecked.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetPromoMemberCount", ReplyAction:="*")>  _
        Function GetPromoMemberCount(ByVal request As QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequest) As QuadeTo.ServiceTELLADEX.GetPromoMemberCountResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/SetPromoMemberCount", ReplyAction:="*")>  _
        Function SetPromoMemberCount(ByVal request As QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequest) As QuadeTo.ServiceTELLADEX.SetPromoMemberCountResponse
    End Interface
    
End Namespace
