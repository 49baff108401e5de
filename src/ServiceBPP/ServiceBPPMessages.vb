' Defines the data carried by three service operations, Inquiry, Payment and Commit, over a
' WCF-style message exchange. Each operation wraps one shared request type in a body class, and
' that body in an unwrapped message contract. Each reply arrives as a message contract whose body
' class holds one shared response type. A caller fills a TBPPRequest, passes it to a body
' constructor and then to a message constructor, then reads the result back through Body and the
' operation's result field. Both data types raise PropertyChanged only when a setter actually
' replaces the stored value.
Namespace ServiceBPP
    
    ''' <summary>
    ''' Request payload shared by all three operations. Every member is a string except Qty, which
    ''' is a Double. The debugger-step-through attribute makes the debugger skip over these
    ''' accessors when stepping.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TBPPRequest", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Public Class TBPPRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds XML elements that arrived during deserialization but match no member here, so they
        ''' can be written back out unchanged. NonSerialized keeps this field out of the binary form
        ''' that the Serializable attribute enables.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept data in which this field is absent,
        ''' leaving it Nothing. The same mark repeats on every string field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BranchIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AmountField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReceiptField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private POSNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustID2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Receipt2Field As String
        
        ''' <summary>
        ''' Qty is the only field in this class without the OptionalField mark, and it is a value
        ''' type, so it defaults to 0 rather than Nothing.
        ''' </summary>
        Private QtyField As Double
        
        ''' <summary>
        ''' The serializer fills and reads this through IExtensibleDataObject. Code that copies a
        ''' request between instances should carry this value across if unknown elements must
        ''' survive a round trip.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' BranchID and UserID have no Order, so the data contract serializer writes them before
        ''' the ordered members, alphabetically: BranchID, then UserID, then RefType (Order 2)
        ''' onward. With EmitDefaultValue false, a Nothing value produces no element at all rather
        ''' than an empty or nil one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property BranchID() As String
            Get
                Return Me.BranchIDField
            End Get
            Set
                ' The comparison is by reference, not by text. Assigning a different string
                ' instance with the same characters still stores it and raises PropertyChanged.
                ' Assigning the same instance, or Nothing when the field is already Nothing, does
                ' neither. Every string setter in both classes follows this pattern.
                If (Object.ReferenceEquals(Me.BranchIDField, value) <> true) Then
                    Me.BranchIDField = value
                    Me.RaisePropertyChanged("BranchID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If this member is renamed, its XML element name changes with it, because no Name is
        ''' given. It also moves within the unordered group, which is sorted alphabetically by name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property UserID() As String
            Get
                Return Me.UserIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UserIDField, value) <> true) Then
                    Me.UserIDField = value
                    Me.RaisePropertyChanged("UserID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordered members follow the unordered pair in ascending Order value. Here that runs 2
        ''' through 12, so RefType is the first ordered element on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property RefType() As String
            Get
                Return Me.RefTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RefTypeField, value) <> true) Then
                    Me.RefTypeField = value
                    Me.RaisePropertyChanged("RefType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property RefNo() As String
            Get
                Return Me.RefNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RefNoField, value) <> true) Then
                    Me.RefNoField = value
                    Me.RaisePropertyChanged("RefNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The request and response both have a ProductID, but each class declares its own field
        ''' and property. Nothing links the two values; a caller must copy them if needed.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property ProductID() As String
            Get
                Return Me.ProductIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductIDField, value) <> true) Then
                    Me.ProductIDField = value
                    Me.RaisePropertyChanged("ProductID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written as ID in the XML, matching the property name exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property ID() As String
            Get
                Return Me.IDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDField, value) <> true) Then
                    Me.IDField = value
                    Me.RaisePropertyChanged("ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property CustID() As String
            Get
                Return Me.CustIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustIDField, value) <> true) Then
                    Me.CustIDField = value
                    Me.RaisePropertyChanged("CustID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Amount travels as text, not a number. Formatting and parsing, such as the decimal
        ''' separator, rest with whoever sets and reads it; this class does no conversion.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property Amount() As String
            Get
                Return Me.AmountField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AmountField, value) <> true) Then
                    Me.AmountField = value
                    Me.RaisePropertyChanged("Amount")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Receipt and Receipt2 are separate elements, Order 8 and Order 11. Setting one never
        ''' touches the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Property Receipt() As String
            Get
                Return Me.ReceiptField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReceiptField, value) <> true) Then
                    Me.ReceiptField = value
                    Me.RaisePropertyChanged("Receipt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property POSNo() As String
            Get
                Return Me.POSNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.POSNoField, value) <> true) Then
                    Me.POSNoField = value
                    Me.RaisePropertyChanged("POSNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CustID2 and CustID are independent optional strings. Either can be omitted from the
        ''' message by leaving it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property CustID2() As String
            Get
                Return Me.CustID2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustID2Field, value) <> true) Then
                    Me.CustID2Field = value
                    Me.RaisePropertyChanged("CustID2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property Receipt2() As String
            Get
                Return Me.Receipt2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Receipt2Field, value) <> true) Then
                    Me.Receipt2Field = value
                    Me.RaisePropertyChanged("Receipt2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired true makes deserialization fail when the Qty element is missing. Without
        ''' EmitDefaultValue false, a Qty of 0 is still written, so every serialized request carries
        ''' a Qty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=12)>  _
        Public Property Qty() As Double
            Get
                Return Me.QtyField
            End Get
            Set
                ' Double.Equals compares by value. For example, with Qty at 2.5, assigning 2.5
                ' raises nothing, while assigning 3 stores it and raises "Qty". Double.Equals also
                ' treats NaN as equal to NaN, so assigning NaN twice raises only once.
                If (Me.QtyField.Equals(value) <> true) Then
                    Me.QtyField = value
                    Me.RaisePropertyChanged("Qty")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised after a setter has already stored its new value, so handlers reading the property
        ''' see the new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The argument must match the property's name exactly, because listeners match on this
        ''' string. RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Result payload shared by all three operations. KnownType registers TBPPRequest so the
    ''' serializer can write and read a TBPPRequest stored in Obj, whose declared type is Object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TBPPResponse", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(TBPPRequest))>  _
    Public Class TBPPResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same role as in TBPPRequest: it keeps unrecognized incoming elements and is excluded
        ''' from binary serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ResultField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductID2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AmountField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReceiptField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustIDField As String
        
        ''' <summary>
        ''' Typed as Object, so its wire form depends on the runtime type assigned. A type that is
        ''' neither primitive nor registered through KnownType cannot be serialized here;
        ''' TBPPRequest is registered.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjField As Object
        
        ''' <summary>
        ''' Unlike the request's Double Qty, both quantity fields in the response are strings. A
        ''' value read here has to be parsed before it can be fed back into a request's Qty.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QtyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Qty2Field As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Result has no Order, so it is written first. Code follows as Order 1, and the rest
        ''' follow in ascending Order up to Qty2 at 12.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property Result() As String
            Get
                Return Me.ResultField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ResultField, value) <> true) Then
                    Me.ResultField = value
                    Me.RaisePropertyChanged("Result")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Code, Message and Status are three separate optional strings. This class defines no link
        ''' between them, so a caller must check each one it relies on.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodeField, value) <> true) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Message() As String
            Get
                Return Me.MessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MessageField, value) <> true) Then
                    Me.MessageField = value
                    Me.RaisePropertyChanged("Message")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property ProductID() As String
            Get
                Return Me.ProductIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductIDField, value) <> true) Then
                    Me.ProductIDField = value
                    Me.RaisePropertyChanged("ProductID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property ProductID2() As String
            Get
                Return Me.ProductID2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductID2Field, value) <> true) Then
                    Me.ProductID2Field = value
                    Me.RaisePropertyChanged("ProductID2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property ID() As String
            Get
                Return Me.IDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDField, value) <> true) Then
                    Me.IDField = value
                    Me.RaisePropertyChanged("ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property Amount() As String
            Get
                Return Me.AmountField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AmountField, value) <> true) Then
                    Me.AmountField = value
                    Me.RaisePropertyChanged("Amount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property Receipt() As String
            Get
                Return Me.ReceiptField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ReceiptField, value) <> true) Then
                    Me.ReceiptField = value
                    Me.RaisePropertyChanged("Receipt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
        Public Property Status() As String
            Get
                Return Me.StatusField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
        Public Property CustID() As String
            Get
                Return Me.CustIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustIDField, value) <> true) Then
                    Me.CustIDField = value
                    Me.RaisePropertyChanged("CustID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false omits the element when Obj is Nothing. Any non-Nothing value is
        ''' written together with its type information, so the reader can rebuild it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property Obj() As Object
            Get
                Return Me.ObjField
            End Get
            Set
                ' Value types are boxed when assigned to Object, and each boxing makes a new
                ' object. Assigning the integer 5 twice therefore fails the reference check both
                ' times and raises "Obj" twice. Assigning the same class instance again raises
                ' nothing.
                If (Object.ReferenceEquals(Me.ObjField, value) <> true) Then
                    Me.ObjField = value
                    Me.RaisePropertyChanged("Obj")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The response Qty is Order 11 and Qty2 is Order 12. Both are optional and omitted when
        ''' Nothing, unlike the required Qty in the request.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property Qty() As String
            Get
                Return Me.QtyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.QtyField, value) <> true) Then
                    Me.QtyField = value
                    Me.RaisePropertyChanged("Qty")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property Qty2() As String
            Get
                Return Me.Qty2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Qty2Field, value) <> true) Then
                    Me.Qty2Field = value
                    Me.RaisePropertyChanged("Qty2")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Only setters whose comparison detects a change raise this event. The serializer writes
        ''' fields directly, so deserialization raises no events.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise change notices for properties it adds, using the
        ''' same name-matching rule.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message for the Inquiry operation. IsWrapped false means no extra wrapper element is added,
    ''' so the Body member's own element, named Inquiry, becomes the direct child of the SOAP body.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InquiryRequest
        
        ''' <summary>
        ''' The XML element is named Inquiry, not Body, and its contents come from
        ''' InquiryRequestBody. Leaving Body as Nothing sends a message with no usable request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="Inquiry", Order:=0)>  _
        Public Body As QuadeTo.ServiceBPP.InquiryRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing. Assign Body before sending, or use the other constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores a reference to the given body, so later changes to that body object show up in
        ''' this message.
        ''' </summary>
        Public Sub New(ByVal Body As QuadeTo.ServiceBPP.InquiryRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Serialized as the contents of the Inquiry element. Its single member req becomes the one
    ''' child element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class InquiryRequestBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing req leaves the Inquiry element empty, and the
        ''' receiver sees no request data.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public req As QuadeTo.ServiceBPP.TBPPRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the caller's TBPPRequest by reference. The same instance can be placed in a
        ''' Payment or Commit body too, since all three use this type.
        ''' </summary>
        Public Sub New(ByVal req As QuadeTo.ServiceBPP.TBPPRequest)
            MyBase.New
            Me.req = req
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for Inquiry. With IsWrapped false, its element InquiryResponse sits directly
    ''' in the SOAP body.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InquiryResponse
        
        ''' <summary>
        ''' The reply's element name is InquiryResponse. Its contents are read into
        ''' InquiryResponseBody, so the result is reached through Body then InquiryResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="InquiryResponse", Order:=0)>  _
        Public Body As QuadeTo.ServiceBPP.InquiryResponseBody
        
        ''' <summary>
        ''' Used when no body is supplied. Body stays Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceBPP.InquiryResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the single result element of an Inquiry reply. A reply missing that element leaves
    ''' InquiryResult as Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class InquiryResponseBody
        
        ''' <summary>
        ''' Check for Nothing before reading this: EmitDefaultValue false and no IsRequired mean an
        ''' absent element deserializes quietly to Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public InquiryResult As QuadeTo.ServiceBPP.TBPPResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InquiryResult As QuadeTo.ServiceBPP.TBPPResponse)
            MyBase.New
            Me.InquiryResult = InquiryResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Message for the Payment operation. It has the same shape as InquiryRequest, but its body
    ''' element is named Payment.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PaymentRequest
        
        ''' <summary>
        ''' The element name Payment is what tells this operation apart on the wire. The body type
        ''' itself matches the Inquiry and Commit ones.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="Payment", Order:=0)>  _
        Public Body As QuadeTo.ServiceBPP.PaymentRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given body by reference, just as the Inquiry message constructor does.
        ''' </summary>
        Public Sub New(ByVal Body As QuadeTo.ServiceBPP.PaymentRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Contents of the Payment element, holding one req child that uses the shared request type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PaymentRequestBody
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, leaving an empty Payment element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public req As QuadeTo.ServiceBPP.TBPPRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal req As QuadeTo.ServiceBPP.TBPPRequest)
            MyBase.New
            Me.req = req
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for Payment, carried as an unwrapped PaymentResponse element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class PaymentResponse
        
        ''' <summary>
        ''' Read through Body, then PaymentResult, to reach the TBPPResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="PaymentResponse", Order:=0)>  _
        Public Body As QuadeTo.ServiceBPP.PaymentResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceBPP.PaymentResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the single Payment result. It is the same response type that Inquiry and Commit
    ''' return.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PaymentResponseBody
        
        ''' <summary>
        ''' Becomes Nothing when the reply omits the element, so check for Nothing before use.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PaymentResult As QuadeTo.ServiceBPP.TBPPResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given response reference unchanged.
        ''' </summary>
        Public Sub New(ByVal PaymentResult As QuadeTo.ServiceBPP.TBPPResponse)
            MyBase.New
            Me.PaymentResult = PaymentResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Message for the Commit operation. Its body element, named Commit, is placed directly in the
    ''' SOAP body because IsWrapped is false.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CommitRequest
        
        ''' <summary>
        ''' The Commit element carries the same TBPPRequest shape as Inquiry and Payment. Only this
        ''' name differs.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="Commit", Order:=0)>  _
        Public Body As QuadeTo.ServiceBPP.CommitRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given body by reference.
        ''' </summary>
        Public Sub New(ByVal Body As QuadeTo.ServiceBPP.CommitRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Contents of the Commit element, holding one req child.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CommitRequestBody
        
        ''' <summary>
        ''' A Nothing request produces an empty Commit element, because EmitDefaultValue is false.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public req As QuadeTo.ServiceBPP.TBPPRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the caller's request instance by reference.
        ''' </summary>
        Public Sub New(ByVal req As QuadeTo.ServiceBPP.TBPPRequest)
            MyBase.New
            Me.req = req
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for Commit, read from an unwrapped CommitResponse element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CommitResponse
        
        ''' <summary>
        ''' Reach the result through Body, then CommitResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="CommitResponse", Order:=0)>  _
        Public Body As QuadeTo.ServiceBPP.CommitResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceBPP.CommitResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the single Commit result, using the shared response type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CommitResponseBody
        
        ''' <summary>
        ''' Nothing when the reply omits the element. As with the other two results, check for
        ''' Nothing before reading Result, Code or Status.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CommitResult As QuadeTo.ServiceBPP.TBPPResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CommitResult As QuadeTo.ServiceBPP.TBPPResponse)
            MyBase.New
            Me.CommitResult = CommitResult
        End Sub
    End Class
    
End Namespace
