' Declares the data and message contracts used to exchange customer, sub-customer and voucher data
' with a service whose XML namespace is "VoucherManagement". Each data contract class keeps
' private backing fields behind public properties. A setter raises PropertyChanged unless the new
' value is the same reference (strings, arrays) or an equal value (the Integer status).
' ExtensionData holds incoming elements the contract does not know, so they survive a
' read-modify-write round trip. The message contract classes are unwrapped and carry a single
' Body, whose element name is the operation name for a request or the operation name plus
' "Response" for a reply. A caller fills a body class, wraps it in the request class, and reads
' the result from the response's Body field.
Option Strict On
Option Explicit On


Imports System
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace ServiceVMS
    
    ''' <summary>
    ''' Serializes as "CustomerList". Members without an Order come first, so the wire order is
    ''' items, then Status (Order 1), then Description (Order 2).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerList", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerList
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this out of binary serialization under SerializableAttribute. The
        ''' data contract serializer fills and writes it through the IExtensibleDataObject property
        ''' instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field, leaving
        ''' it Nothing rather than failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private itemsField() As QuadeTo.ServiceVMS.CustomerData
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' Hidden from property grids. Whatever the serializer stores here on read is emitted again
        ''' on write, so replacing or clearing it drops unknown elements from the reply.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing array is left out of the XML entirely, while an
        ''' empty array is still written as an empty element. The setter compares references only.
        ''' Assigning a new array with the same contents still raises PropertyChanged, but changing
        ''' elements inside the current array raises nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property items() As QuadeTo.ServiceVMS.CustomerData()
            Get
                Return Me.itemsField
            End Get
            Set
                ' Reference comparison means two equal strings held in different instances count
                ' as a change and still raise the event.
                If (Object.ReferenceEquals(Me.itemsField, value) <> true) Then
                    Me.itemsField = value
                    Me.RaisePropertyChanged("items")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Status is a string in this list type, left out of the XML when Nothing; its possible
        ''' values are not defined here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers receive the sender and the property name string passed by the setters, such as
        ''' "items" or "Status".
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent does nothing when no handler is attached, so no null check
        ''' is needed. Being Protected, derived classes can raise notifications for their own
        ''' properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Serializes as "CustomerData", the element type of CustomerList.items. Neither member has an
    ''' Order, so the serializer writes them alphabetically: CustomerId, then CustomerName.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerData", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class CustomerData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerNameField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a string, so any numeric meaning is up to the service. It is omitted from the
        ''' XML when Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CustomerId() As String
            Get
                Return Me.CustomerIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerIdField, value) <> true) Then
                    Me.CustomerIdField = value
                    Me.RaisePropertyChanged("CustomerId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted from the XML when Nothing. A reader gets Nothing, not an empty string, when the
        ''' element is absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property CustomerName() As String
            Get
                Return Me.CustomerNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerNameField, value) <> true) Then
                    Me.CustomerNameField = value
                    Me.RaisePropertyChanged("CustomerName")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape and member order as CustomerList, but items holds SubCustomerData entries and the
    ''' contract name is "SubCustomerList".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SubCustomerList", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class SubCustomerList
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private itemsField() As QuadeTo.ServiceVMS.SubCustomerData
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same rules as CustomerList.items: a Nothing array is not written, and only a different
        ''' array reference raises PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property items() As QuadeTo.ServiceVMS.SubCustomerData()
            Get
                Return Me.itemsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.itemsField, value) <> true) Then
                    Me.itemsField = value
                    Me.RaisePropertyChanged("items")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Serializes as "SubCustomerData". Its two string members have no Order, so they go out
    ''' alphabetically, SubCustomerId before SubCustomerName.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SubCustomerData", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class SubCustomerData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SubCustomerIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SubCustomerNameField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted when Nothing. The setter raises "SubCustomerId" only when the reference changes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property SubCustomerId() As String
            Get
                Return Me.SubCustomerIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SubCustomerIdField, value) <> true) Then
                    Me.SubCustomerIdField = value
                    Me.RaisePropertyChanged("SubCustomerId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property SubCustomerName() As String
            Get
                Return Me.SubCustomerNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SubCustomerNameField, value) <> true) Then
                    Me.SubCustomerNameField = value
                    Me.RaisePropertyChanged("SubCustomerName")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unlike the list types, Status here is an Integer and a required member, so every instance
    ''' carries a status on the wire, even when VoucherNo and Description are absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="VoucherTransactionResult", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class VoucherTransactionResult
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoucherNoField As String
        
        ''' <summary>
        ''' Being a value type, this field starts at 0 and has no OptionalField marker, unlike the
        ''' string fields around it.
        ''' </summary>
        Private StatusField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted from the XML when Nothing. Order is unset, so it is written before Status and
        ''' Description.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property VoucherNo() As String
            Get
                Return Me.VoucherNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VoucherNoField, value) <> true) Then
                    Me.VoucherNoField = value
                    Me.RaisePropertyChanged("VoucherNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired makes deserialization throw a SerializationException if the Status element is
        ''' missing. Since EmitDefaultValue is left at its default, a 0 status is still written out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property Status() As Integer
            Get
                Return Me.StatusField
            End Get
            Set
                ' Compares by value: on a fresh instance, whose field is 0, setting Status to 0
                ' raises no PropertyChanged, while setting 1 does.
                If (Me.StatusField.Equals(value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' With IsWrapped false, the Body element sits directly in the SOAP body as
    ''' "getVoucherUsageShift" in the "VoucherManagement" namespace, with no extra wrapper element
    ''' around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getVoucherUsageShiftRequest
        
        ''' <summary>
        ''' A public field, not a property, so assigning it raises no notification. A Nothing Body
        ''' produces no operation element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getVoucherUsageShift", [Namespace]:="VoucherManagement", Order:=0)>  _
        Public Body As QuadeTo.ServiceVMS.getVoucherUsageShiftRequestBody
        
        ''' <summary>
        ''' The parameterless constructor leaves Body as Nothing. It exists so the serializer can
        ''' create the message before filling fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceVMS.getVoucherUsageShiftRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the three operation parameters in the order unitId, transactionDate, shift. The two
    ''' Integer members are always written, even when 0, while transactionDate is omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="VoucherManagement")>  _
    Public Class getVoucherUsageShiftRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public unitId As Integer
        
        ''' <summary>
        ''' Carried as a string, so the service decides the date format. It is not checked or parsed
        ''' here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public transactionDate As String
        
        ''' <summary>
        ''' Order 2 puts shift last. Changing Order values here changes the element order the
        ''' service expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public shift As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns each argument to the field of the same name. Me is needed because the parameters
        ''' shadow the fields.
        ''' </summary>
        Public Sub New(ByVal unitId As Integer, ByVal transactionDate As String, ByVal shift As Integer)
            MyBase.New
            Me.unitId = unitId
            Me.transactionDate = transactionDate
            Me.shift = shift
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply counterpart of getVoucherUsageShiftRequest. The unwrapped body element is named
    ''' "getVoucherUsageShiftResponse".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getVoucherUsageShiftResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getVoucherUsageShiftResponse", [Namespace]:="VoucherManagement", Order:=0)>  _
        Public Body As QuadeTo.ServiceVMS.getVoucherUsageShiftResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceVMS.getVoucherUsageShiftResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the single operation result as a data member named after the result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="VoucherManagement")>  _
    Public Class getVoucherUsageShiftResponseBody
        
        ''' <summary>
        ''' EmitDefaultValue false means the service may leave this element out, in which case the
        ''' field stays Nothing. Callers should test for Nothing before reading it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public getVoucherUsageShiftResult As QuadeTo.ServiceVMS.VoucherUsageList
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getVoucherUsageShiftResult As QuadeTo.ServiceVMS.VoucherUsageList)
            MyBase.New
            Me.getVoucherUsageShiftResult = getVoucherUsageShiftResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped request whose body element is "getVoucherData". It follows the same Body pattern
    ''' as the other request classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getVoucherDataRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getVoucherData", [Namespace]:="VoucherManagement", Order:=0)>  _
        Public Body As QuadeTo.ServiceVMS.getVoucherDataRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceVMS.getVoucherDataRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Six string parameters written in Order 0 to 5. Any member left as Nothing is omitted from
    ''' the XML rather than sent empty, so the service sees it as absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="VoucherManagement")>  _
    Public Class getVoucherDataRequestBody
        
        ''' <summary>
        ''' Username and Password travel as ordinary body elements next to the query values, not in
        ''' a message header.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Username As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public VoucherNo As String
        
        ''' <summary>
        ''' ExpiredDate, UpdateDate and MinVoucherNo are plain strings. Their format and how the
        ''' service combines them are not set here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public ExpiredDate As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public UpdateDate As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public MinVoucherNo As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Every parameter is a String, so passing arguments in the wrong order still compiles. The
        ''' order must match Username, Password, VoucherNo, ExpiredDate, UpdateDate, MinVoucherNo.
        ''' </summary>
        Public Sub New(ByVal Username As String, ByVal Password As String, ByVal VoucherNo As String, ByVal ExpiredDate As String, ByVal UpdateDate As String, ByVal MinVoucherNo As String)
            MyBase.New
            Me.Username = Username
            Me.Password = Password
            Me.VoucherNo = VoucherNo
            Me.ExpiredDate = ExpiredDate
            Me.UpdateDate = UpdateDate
            Me.MinVoucherNo = MinVoucherNo
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to getVoucherData. The unwrapped body element is "getVoucherDataResponse".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getVoucherDataResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getVoucherDataResponse", [Namespace]:="VoucherManagement", Order:=0)>  _
        Public Body As QuadeTo.ServiceVMS.getVoucherDataResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceVMS.getVoucherDataResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="VoucherManagement")>  _
    Public Class getVoucherDataResponseBody
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, so a reply without this element leaves the field
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public getVoucherDataResult As QuadeTo.ServiceVMS.VoucherDataList
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given result reference directly in the public field.
        ''' </summary>
        Public Sub New(ByVal getVoucherDataResult As QuadeTo.ServiceVMS.VoucherDataList)
            MyBase.New
            Me.getVoucherDataResult = getVoucherDataResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped request whose body element is "getCustomerData". The reply type is not declared
    ''' here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getCustomerDataRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="getCustomerData", [Namespace]:="VoucherManagement", Order:=0)>  _
        Public Body As QuadeTo.ServiceVMS.getCustomerDataRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceVMS.getCustomerDataRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Four string parameters in Order 0 to 3, each omitted from the XML when Nothing. Sending only
    ''' Username and Password leaves both CustomerId and MinCustomerId absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="VoucherManagement")>  _
    Public Class getCustomerDataRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public Username As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Password As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public CustomerId As String
        
        ''' <summary>
        ''' Another string parameter, written fourth. How the service uses it together with
        ''' CustomerId is not defined here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public MinCustomerId As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' As with getVoucherDataRequestBody, all parameters are strings, so argument order must
        ''' follow Username, Password, CustomerId, MinCustomerId.
        ''' </summary>
        Public Sub New(ByVal Username As String, ByVal Password As String, ByVal CustomerId As String, ByVal MinCustomerId As String)
            MyBase.New
            Me.Username = Username
            Me.Password = Password
            Me.CustomerId = CustomerId
            Me.MinCustomerId = MinCustomerId
        End Sub
    End Class
    
End Namespace
