' Defines a SOAP client for a promo member count service and the response body that carries the
' integer result of setting a count. ServiceSoapClient builds on the WCF ClientBase over the
' ServiceSoap contract, and its constructors pass an endpoint configuration name, address or
' binding straight to the base class. Each operation has two overloads. The message overload sends
' a wrapped request over the client's channel. The plain-argument overload builds that wrapper and
' body, calls the message overload through the contract interface, and returns only the body's
' result.
Namespace ServiceTELLADEX
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class SetPromoMemberCountResponseBody
        
        ''' <summary>
        ''' Order 0 places this field first in the serialized response body;
        ''' SetPromoMemberCount(PromoNo, ...) returns it as its Integer result.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public SetPromoMemberCountResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets a response body be built with its result already set instead of filling the public
        ''' field afterwards.
        ''' </summary>
        Public Sub New(ByVal SetPromoMemberCountResult As Integer)
            MyBase.New
            Me.SetPromoMemberCountResult = SetPromoMemberCountResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of QuadeTo.ServiceTELLADEX.ServiceSoap)
        Implements QuadeTo.ServiceTELLADEX.ServiceSoap
        
        ''' <summary>
        ''' With no arguments, ClientBase takes its binding and address from the endpoint configured
        ''' for the ServiceSoap contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string address replaces the address in the named configuration, while the binding
        ''' still comes from that configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Binding and address are both given in code, so no configuration entry is read.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetPromoMemberCount(ByVal request As QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequest) As QuadeTo.ServiceTELLADEX.GetPromoMemberCountResponse Implements QuadeTo.ServiceTELLADEX.ServiceSoap.GetPromoMemberCount
            ' Both plain-argument overloads reach this line through their interface cast, so every
            ' call goes over the same channel.
            Return MyBase.Channel.GetPromoMemberCount(request)
        End Function
        
        Public Function GetPromoMemberCount(ByVal MemberID As String, ByVal BranchID As String) As QuadeTo.ServiceTELLADEX.PromoMemberCountResponse
            Dim inValue As QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequest = New QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequest()
            inValue.Body = New QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequestBody()
            inValue.Body.MemberID = MemberID
            inValue.Body.BranchID = BranchID
            ' The cast to ServiceSoap selects the Implements overload rather than this one, so the
            ' request goes out over the channel. MemberID and BranchID are sent exactly as passed,
            ' with no trimming or checking.
            Dim retVal As QuadeTo.ServiceTELLADEX.GetPromoMemberCountResponse = CType(Me,QuadeTo.ServiceTELLADEX.ServiceSoap).GetPromoMemberCount(inValue)
            Return retVal.Body.GetPromoMemberCountResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SetPromoMemberCount(ByVal request As QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequest) As QuadeTo.ServiceTELLADEX.SetPromoMemberCountResponse Implements QuadeTo.ServiceTELLADEX.ServiceSoap.SetPromoMemberCount
            Return MyBase.Channel.SetPromoMemberCount(request)
        End Function
        
        Public Function SetPromoMemberCount(ByVal PromoNo As String, ByVal MemberID As String, ByVal BranchID As String, ByVal PromoCount As String) As Integer
            Dim inValue As QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequest = New QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequest()
            inValue.Body = New QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequestBody()
            inValue.Body.PromoNo = PromoNo
            inValue.Body.MemberID = MemberID
            inValue.Body.BranchID = BranchID
            ' PromoCount goes over the wire as a string, and this method does not check that it is
            ' numeric.
            inValue.Body.PromoCount = PromoCount
            Dim retVal As QuadeTo.ServiceTELLADEX.SetPromoMemberCountResponse = CType(Me,QuadeTo.ServiceTELLADEX.ServiceSoap).SetPromoMemberCount(inValue)
            Return retVal.Body.SetPromoMemberCountResult
        End Function
    End Class
    
End Namespace
