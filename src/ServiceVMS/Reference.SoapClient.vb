' Defines the message and body types exchanged with the VoucherManagement SOAP service, and the
' ClientBase-derived proxy that sends them. Every operation on the proxy has two methods. The
' Advanced one hands a prebuilt request message straight to the channel. Its overload packs loose
' arguments into a request body, wraps the body in a request message, calls the first method
' through the interface, and unwraps the result from the response body. Message classes use
' IsWrapped false, so each Body member becomes the SOAP body element named by its
' MessageBodyMember. Body classes are data contracts whose Order values fix the element sequence
' on the wire.
Namespace ServiceVMS
    
    ''' <summary>
    ''' Reply message for getCustomerData; its only content is the body element the service returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getCustomerDataResponse
        
        ''' <summary>
        ''' With IsWrapped false, this Name and Namespace are the outer response element itself, so
        ''' they must match what the service sends for Body to be filled.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getCustomerDataResponse", Namespace:="VoucherManagement", Order:=0)>  _
        Public Body As getCustomerDataResponseBody
        
        ''' <summary>
        ''' Leaves Body as Nothing, so a caller building a message this way must set Body before
        ''' use.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given body reference as is; no copy is made.
        ''' </summary>
        Public Sub New(ByVal Body As getCustomerDataResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="VoucherManagement")>  _
    Public Class getCustomerDataResponseBody
        
        ''' <summary>
        ''' EmitDefaultValue false means a Nothing result is left out of the XML rather than written
        ''' as nil. On reading, an absent element leaves this field Nothing, which getCustomerData
        ''' returns unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public getCustomerDataResult As CustomerList
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getCustomerDataResult As CustomerList)
            MyBase.New
            Me.getCustomerDataResult = getCustomerDataResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for getSubCustomerData, filled by the proxy's loose-argument overload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getSubCustomerDataRequest
        
        ''' <summary>
        ''' The element name getSubCustomerData in the VoucherManagement namespace is what the
        ''' service matches the request body against.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getSubCustomerData", Namespace:="VoucherManagement", Order:=0)>  _
        Public Body As getSubCustomerDataRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As getSubCustomerDataRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="VoucherManagement")>  _
    Public Class getSubCustomerDataRequestBody
        
        ''' <summary>
        ''' Username and Password travel as ordinary data members inside the body. With
        ''' EmitDefaultValue false, a Nothing value is omitted from the message entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Username As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Password As String
        
        ''' <summary>
        ''' The Order values 0 to 3 fix the element sequence as Username, Password, SubCustomerId,
        ''' MinSubCustomerId. Renumbering them changes the XML the service receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public SubCustomerId As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public MinSubCustomerId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns all four fields in the same order as their serialized sequence.
        ''' </summary>
        Public Sub New(ByVal Username As String, ByVal Password As String, ByVal SubCustomerId As String, ByVal MinSubCustomerId As String)
            MyBase.New
            Me.Username = Username
            Me.Password = Password
            Me.SubCustomerId = SubCustomerId
            Me.MinSubCustomerId = MinSubCustomerId
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getSubCustomerDataResponse
        
        ''' <summary>
        ''' Element name the reply body must carry to be read into Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getSubCustomerDataResponse", Namespace:="VoucherManagement", Order:=0)>  _
        Public Body As getSubCustomerDataResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As getSubCustomerDataResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="VoucherManagement")>  _
    Public Class getSubCustomerDataResponseBody
        
        ''' <summary>
        ''' Omitted from the XML when Nothing; a reply lacking this element leaves it Nothing for
        ''' the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public getSubCustomerDataResult As SubCustomerList
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getSubCustomerDataResult As SubCustomerList)
            MyBase.New
            Me.getSubCustomerDataResult = getSubCustomerDataResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class voucherTransactionRequest
        
        ''' <summary>
        ''' Request element named voucherTransaction; its body carries the eight transaction fields
        ''' below.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="voucherTransaction", Namespace:="VoucherManagement", Order:=0)>  _
        Public Body As voucherTransactionRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As voucherTransactionRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="VoucherManagement")>  _
    Public Class voucherTransactionRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Username As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public VoucherNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public TransactionNo As String
        
        ''' <summary>
        ''' TransactionDate is a plain string, so whatever format the caller passes is sent
        ''' unchanged; nothing here parses or checks it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public TransactionDate As String
        
        ''' <summary>
        ''' Unlike the string members, this has no EmitDefaultValue false, so it is always written.
        ''' For example, a body made with the parameterless constructor and never given a shift
        ''' still sends TransactionShift 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public TransactionShift As Integer
        
        ''' <summary>
        ''' UnitNo and ProductName, Orders 6 and 7, are the last two elements; when Nothing they are
        ''' dropped from the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public UnitNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public ProductName As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies all eight arguments into the matching fields; TransactionShift is the only value
        ''' type and cannot be Nothing.
        ''' </summary>
        Public Sub New(ByVal Username As String, ByVal Password As String, ByVal VoucherNo As String, ByVal TransactionNo As String, ByVal TransactionDate As String, ByVal TransactionShift As Integer, ByVal UnitNo As String, ByVal ProductName As String)
            MyBase.New
            Me.Username = Username
            Me.Password = Password
            Me.VoucherNo = VoucherNo
            Me.TransactionNo = TransactionNo
            Me.TransactionDate = TransactionDate
            Me.TransactionShift = TransactionShift
            Me.UnitNo = UnitNo
            Me.ProductName = ProductName
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class voucherTransactionResponse
        
        ''' <summary>
        ''' The reply body element must be named voucherTransactionResponse for Body to be filled.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="voucherTransactionResponse", Namespace:="VoucherManagement", Order:=0)>  _
        Public Body As voucherTransactionResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As voucherTransactionResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute(Namespace:="VoucherManagement")>  _
    Public Class voucherTransactionResponseBody
        
        ''' <summary>
        ''' Nothing when the reply omits the element, and the voucherTransaction overload returns
        ''' that Nothing directly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public voucherTransactionResult As VoucherTransactionResult
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal voucherTransactionResult As VoucherTransactionResult)
            MyBase.New
            Me.voucherTransactionResult = voucherTransactionResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy for the ServiceVMS.ServiceSoap contract. ClientBase creates and holds the channel, and
    ''' every operation here ends in a call on MyBase.Channel, so opening, faults and closing follow
    ''' ClientBase behaviour.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of QuadeTo.ServiceVMS.ServiceSoap)
        Implements QuadeTo.ServiceVMS.ServiceSoap
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application's configuration file.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configured endpoint but replaces its address with the given string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Binding and address come from code, so no configuration entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Passes the caller's request message unchanged to the channel. The remote call, and any
        ''' fault or communication exception, happen in that call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVoucherUsageShift(ByVal request As getVoucherUsageShiftRequest) As getVoucherUsageShiftResponse Implements QuadeTo.ServiceVMS.ServiceSoap.getVoucherUsageShift
            Return MyBase.Channel.getVoucherUsageShift(request)
        End Function
        
        ''' <summary>
        ''' Convenience overload: builds a fresh request and body from the three arguments, so
        ''' callers need not touch the message types.
        ''' </summary>
        Public Function getVoucherUsageShift(ByVal unitId As Integer, ByVal transactionDate As String, ByVal shift As Integer) As VoucherUsageList
            Dim inValue As getVoucherUsageShiftRequest = New getVoucherUsageShiftRequest()
            inValue.Body = New getVoucherUsageShiftRequestBody()
            inValue.Body.unitId = unitId
            inValue.Body.transactionDate = transactionDate
            inValue.Body.shift = shift
            ' Casting Me to the interface routes the call to the Implements method above, which
            ' forwards it to the channel.
            Dim retVal As getVoucherUsageShiftResponse = CType(Me,QuadeTo.ServiceVMS.ServiceSoap).getVoucherUsageShift(inValue)
            ' Body is dereferenced without a check, so a reply whose Body is Nothing raises a
            ' NullReferenceException here. A present body with no result returns Nothing.
            Return retVal.Body.getVoucherUsageShiftResult
        End Function
        
        ''' <summary>
        ''' Forwards a ready-made getVoucherData message directly to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getVoucherData(ByVal request As getVoucherDataRequest) As getVoucherDataResponse Implements QuadeTo.ServiceVMS.ServiceSoap.getVoucherData
            Return MyBase.Channel.getVoucherData(request)
        End Function
        
        ''' <summary>
        ''' Copies the six string arguments one-to-one into the body. Any argument left Nothing is
        ''' omitted from the request, given the body's EmitDefaultValue settings.
        ''' </summary>
        Public Function getVoucherData(ByVal Username As String, ByVal Password As String, ByVal VoucherNo As String, ByVal ExpiredDate As String, ByVal UpdateDate As String, ByVal MinVoucherNo As String) As VoucherDataList
            Dim inValue As getVoucherDataRequest = New getVoucherDataRequest()
            inValue.Body = New getVoucherDataRequestBody()
            inValue.Body.Username = Username
            inValue.Body.Password = Password
            inValue.Body.VoucherNo = VoucherNo
            inValue.Body.ExpiredDate = ExpiredDate
            inValue.Body.UpdateDate = UpdateDate
            inValue.Body.MinVoucherNo = MinVoucherNo
            ' Sends through the interface implementation, so the same channel call serves both
            ' overloads.
            Dim retVal As getVoucherDataResponse = CType(Me,QuadeTo.ServiceVMS.ServiceSoap).getVoucherData(inValue)
            Return retVal.Body.getVoucherDataResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getCustomerData(ByVal request As getCustomerDataRequest) As getCustomerDataResponse Implements QuadeTo.ServiceVMS.ServiceSoap.getCustomerData
            Return MyBase.Channel.getCustomerData(request)
        End Function
        
        ''' <summary>
        ''' Builds the getCustomerData body from credentials, CustomerId and MinCustomerId, then
        ''' returns only the customer list from the reply.
        ''' </summary>
        Public Function getCustomerData(ByVal Username As String, ByVal Password As String, ByVal CustomerId As String, ByVal MinCustomerId As String) As CustomerList
            Dim inValue As getCustomerDataRequest = New getCustomerDataRequest()
            inValue.Body = New getCustomerDataRequestBody()
            inValue.Body.Username = Username
            inValue.Body.Password = Password
            inValue.Body.CustomerId = CustomerId
            inValue.Body.MinCustomerId = MinCustomerId
            ' The reply is unwrapped on the next line with no check on Body.
            Dim retVal As getCustomerDataResponse = CType(Me,QuadeTo.ServiceVMS.ServiceSoap).getCustomerData(inValue)
            Return retVal.Body.getCustomerDataResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function getSubCustomerData(ByVal request As getSubCustomerDataRequest) As getSubCustomerDataResponse Implements QuadeTo.ServiceVMS.ServiceSoap.getSubCustomerData
            Return MyBase.Channel.getSubCustomerData(request)
        End Function
        
        ''' <summary>
        ''' Same pattern as getCustomerData, using SubCustomerId and MinSubCustomerId and returning
        ''' a SubCustomerList.
        ''' </summary>
        Public Function getSubCustomerData(ByVal Username As String, ByVal Password As String, ByVal SubCustomerId As String, ByVal MinSubCustomerId As String) As SubCustomerList
            Dim inValue As getSubCustomerDataRequest = New getSubCustomerDataRequest()
            inValue.Body = New getSubCustomerDataRequestBody()
            inValue.Body.Username = Username
            inValue.Body.Password = Password
            inValue.Body.SubCustomerId = SubCustomerId
            inValue.Body.MinSubCustomerId = MinSubCustomerId
            ' Dispatches through the interface to the channel, and the result is read from the
            ' response body.
            Dim retVal As getSubCustomerDataResponse = CType(Me,QuadeTo.ServiceVMS.ServiceSoap).getSubCustomerData(inValue)
            Return retVal.Body.getSubCustomerDataResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function voucherTransaction(ByVal request As voucherTransactionRequest) As voucherTransactionResponse Implements QuadeTo.ServiceVMS.ServiceSoap.voucherTransaction
            Return MyBase.Channel.voucherTransaction(request)
        End Function
        
        ''' <summary>
        ''' Maps each of the eight arguments onto the request body in serialized order.
        ''' TransactionShift is an Integer, so it is always sent, even when 0.
        ''' </summary>
        Public Function voucherTransaction(ByVal Username As String, ByVal Password As String, ByVal VoucherNo As String, ByVal TransactionNo As String, ByVal TransactionDate As String, ByVal TransactionShift As Integer, ByVal UnitNo As String, ByVal ProductName As String) As VoucherTransactionResult
            Dim inValue As voucherTransactionRequest = New voucherTransactionRequest()
            inValue.Body = New voucherTransactionRequestBody()
            inValue.Body.Username = Username
            inValue.Body.Password = Password
            inValue.Body.VoucherNo = VoucherNo
            inValue.Body.TransactionNo = TransactionNo
            inValue.Body.TransactionDate = TransactionDate
            inValue.Body.TransactionShift = TransactionShift
            inValue.Body.UnitNo = UnitNo
            inValue.Body.ProductName = ProductName
            ' The interface call forwards the assembled message to the channel. Any fault surfaces
            ' here as an exception, before any result is read.
            Dim retVal As voucherTransactionResponse = CType(Me,QuadeTo.ServiceVMS.ServiceSoap).voucherTransaction(inValue)
            ' Returns the result object from the reply body, or Nothing if the service left it
            ' out.
            Return retVal.Body.voucherTransactionResult
        End Function
    End Class
End Namespace
