' Declares the WCF service contract for a SOAP service with three operations: inquiry, payment and
' commit. Each operation takes one request message object and returns one response message object,
' and the proxy calls the operations through this interface.
Namespace ServiceBPP
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceBPP.ServiceBPPSoap")>  _
    Public Interface ServiceBPPSoap
        
        ''' <summary>
        ''' The Action URI names the operation in the SOAP header, and ReplyAction "*" accepts a
        ''' reply whatever its action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Inquiry", ReplyAction:="*")>  _
        Function Inquiry(ByVal request As QuadeTo.ServiceBPP.InquiryRequest) As QuadeTo.ServiceBPP.InquiryResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Payment", ReplyAction:="*")>  _
        Function Payment(ByVal request As QuadeTo.ServiceBPP.PaymentRequest) As QuadeTo.ServiceBPP.PaymentResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Commit", ReplyAction:="*")>  _
        Function Commit(ByVal request As QuadeTo.ServiceBPP.CommitRequest) As QuadeTo.ServiceBPP.CommitResponse
    End Interface
    
End Namespace
