' Client proxy for a SOAP service with three operations, Inquiry, Payment and Commit, each taking
' a TBPPRequest and returning a TBPPResponse. Each public method wraps the request in a message
' object with a body, then calls the matching interface member. That member forwards the message
' over the channel that ClientBase manages. The public method then unwraps the result from the
' response body. The constructors only choose how the endpoint is configured and hold no state of
' their own.
Namespace ServiceBPP
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServiceBPPSoapClient
        Inherits System.ServiceModel.ClientBase(Of QuadeTo.ServiceBPP.ServiceBPPSoap)
        Implements QuadeTo.ServiceBPP.ServiceBPPSoap
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The address string replaces the address given in the named endpoint configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry, because the binding and address are both supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceBPP_ServiceBPPSoap_Inquiry(ByVal request As QuadeTo.ServiceBPP.InquiryRequest) As QuadeTo.ServiceBPP.InquiryResponse Implements QuadeTo.ServiceBPP.ServiceBPPSoap.Inquiry
            Return MyBase.Channel.Inquiry(request)
        End Function
        
        ''' <summary>
        ''' The cast to the interface is needed because the contract method is implemented under a
        ''' different name. Without it the call would not reach the channel-forwarding member.
        ''' </summary>
        Public Function Inquiry(ByVal req As QuadeTo.ServiceBPP.TBPPRequest) As QuadeTo.ServiceBPP.TBPPResponse
            Dim inValue As QuadeTo.ServiceBPP.InquiryRequest = New QuadeTo.ServiceBPP.InquiryRequest()
            inValue.Body = New QuadeTo.ServiceBPP.InquiryRequestBody()
            inValue.Body.req = req
            Dim retVal As QuadeTo.ServiceBPP.InquiryResponse = CType(Me,QuadeTo.ServiceBPP.ServiceBPPSoap).Inquiry(inValue)
            Return retVal.Body.InquiryResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceBPP_ServiceBPPSoap_Payment(ByVal request As QuadeTo.ServiceBPP.PaymentRequest) As QuadeTo.ServiceBPP.PaymentResponse Implements QuadeTo.ServiceBPP.ServiceBPPSoap.Payment
            Return MyBase.Channel.Payment(request)
        End Function
        
        ''' <summary>
        ''' Same wrap, call and unwrap pattern as Inquiry, using the Payment message types.
        ''' </summary>
        Public Function Payment(ByVal req As QuadeTo.ServiceBPP.TBPPRequest) As QuadeTo.ServiceBPP.TBPPResponse
            Dim inValue As QuadeTo.ServiceBPP.PaymentRequest = New QuadeTo.ServiceBPP.PaymentRequest()
            inValue.Body = New QuadeTo.ServiceBPP.PaymentRequestBody()
            inValue.Body.req = req
            Dim retVal As QuadeTo.ServiceBPP.PaymentResponse = CType(Me,QuadeTo.ServiceBPP.ServiceBPPSoap).Payment(inValue)
            Return retVal.Body.PaymentResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceBPP_ServiceBPPSoap_Commit(ByVal request As QuadeTo.ServiceBPP.CommitRequest) As QuadeTo.ServiceBPP.CommitResponse Implements QuadeTo.ServiceBPP.ServiceBPPSoap.Commit
            Return MyBase.Channel.Commit(request)
        End Function
        
        ''' <summary>
        ''' Same pattern again, using the Commit message types and returning CommitResult.
        ''' </summary>
        Public Function Commit(ByVal req As QuadeTo.ServiceBPP.TBPPRequest) As QuadeTo.ServiceBPP.TBPPResponse
            Dim inValue As QuadeTo.ServiceBPP.CommitRequest = New QuadeTo.ServiceBPP.CommitRequest()
            inValue.Body = New QuadeTo.ServiceBPP.CommitRequestBody()
            inValue.Body.req = req
            Dim retVal As QuadeTo.ServiceBPP.CommitResponse = CType(Me,QuadeTo.ServiceBPP.ServiceBPPSoap).Commit(inValue)
            Return retVal.Body.CommitResult
        End Function
    End Class
End Namespace
