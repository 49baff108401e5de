' Defines a WCF service contract for a SOAP service with five operations. Each operation takes a
' single request message object and returns a single response message object, so a caller fills in
' a request, sends it through a channel or proxy typed by this interface, and reads the results
' from the response.
Namespace ServiceVMS
    
    ''' <summary>
    ''' WCF uses ConfigurationName to match this contract to endpoint settings in the application
    ''' configuration, and Namespace to qualify the contract's SOAP messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="VoucherManagement", ConfigurationName:="ServiceVMS.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Action sets the SOAP action header sent with each request. ReplyAction "*" means the
        ''' reply is not tied to one specific action value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="VoucherManagement/getVoucherUsageShift", ReplyAction:="*")>  _
        Function getVoucherUsageShift(ByVal request As QuadeTo.ServiceVMS.getVoucherUsageShiftRequest) As QuadeTo.ServiceVMS.getVoucherUsageShiftResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="VoucherManagement/getVoucherData", ReplyAction:="*")>  _
        Function getVoucherData(ByVal request As QuadeTo.ServiceVMS.getVoucherDataRequest) As QuadeTo.ServiceVMS.getVoucherDataResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="VoucherManagement/getCustomerData", ReplyAction:="*")>  _
        Function getCustomerData(ByVal request As QuadeTo.ServiceVMS.getCustomerDataRequest) As QuadeTo.ServiceVMS.getCustomerDataResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="VoucherManagement/getSubCustomerData", ReplyAction:="*")>  _
        Function getSubCustomerData(ByVal request As QuadeTo.ServiceVMS.getSubCustomerDataRequest) As QuadeTo.ServiceVMS.getSubCustomerDataResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="VoucherManagement/voucherTransaction", ReplyAction:="*")>  _
        Function voucherTransaction(ByVal request As QuadeTo.ServiceVMS.voucherTransactionRequest) As QuadeTo.ServiceVMS.voucherTransactionResponse
    End Interface 
End Namespace
