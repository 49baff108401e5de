' Defines the messages for two service operations, GetPromoMemberCount and SetPromoMemberCount,
' plus the data types their replies carry. A Get call sends a body holding MemberID and BranchID,
' and gets back a body whose result is a PromoMemberCountResponse holding an array of
' PromoMemberCountItem records. A Set call sends PromoNo, MemberID, BranchID and PromoCount. Every
' value in these bodies and items is a String, so callers parse any numbers themselves. The
' message classes are unwrapped, so each one's single Body member becomes the SOAP body element
' named after the operation.
Namespace ServiceTELLADEX
    
    ''' <summary>
    ''' Outer result object of a Get call. Its only data member is the items array, and it keeps
    ''' unrecognised XML in ExtensionData so a newer service schema still deserializes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PromoMemberCountResponse", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Public Class PromoMemberCountResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Marked NonSerialized, so binary serialization skips it. DataContractSerializer fills it
        ''' through IExtensibleDataObject with any elements it does not recognise, and writes them
        ''' back out on re-serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of a stream that lacks this field succeed,
        ''' leaving the array Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private itemsField() As QuadeTo.ServiceTELLADEX.PromoMemberCountItem
        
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
        ''' With EmitDefaultValue false, a Nothing array is left out of the XML entirely. A reply
        ''' with no items therefore deserializes to Nothing rather than an empty array, so callers
        ''' must test for Nothing before looping.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property items() As QuadeTo.ServiceTELLADEX.PromoMemberCountItem()
            Get
                Return Me.itemsField
            End Get
            Set
                ' The comparison is by reference. Assigning the same array instance raises
                ' nothing, and changing elements inside the current array never raises
                ' PropertyChanged; only a different array, or Nothing, triggers it.
                If (Object.ReferenceEquals(Me.itemsField, value) <> true) Then
                    Me.itemsField = value
                    Me.RaisePropertyChanged("items")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Sends Me as the sender. In VB, RaiseEvent with no handlers attached does nothing, so
        ''' setters may call this freely.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="PromoMemberCountItem", [Namespace]:="http://tempuri.org/"),  _
     System.SerializableAttribute()>  _
    Public Class PromoMemberCountItem
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One promotion count record for a member. The three values are strings on the wire and
        ''' are kept as strings here.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PromoNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MemberIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PromoCountField As String
        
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
        ''' No Order is given here, and members without an Order are written before ordered ones.
        ''' The element sequence is therefore PromoNo, then MemberID (Order 1), then PromoCount
        ''' (Order 2), and the incoming XML must follow it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property PromoNo() As String
            Get
                Return Me.PromoNoField
            End Get
            Set
                ' ReferenceEquals on strings compares instances, not text. Setting "5" and then a
                ' separately built "5" raises PropertyChanged twice, while reassigning the same
                ' instance raises it once at most.
                If (Object.ReferenceEquals(Me.PromoNoField, value) <> true) Then
                    Me.PromoNoField = value
                    Me.RaisePropertyChanged("PromoNo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public Property MemberID() As String
            Get
                Return Me.MemberIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MemberIDField, value) <> true) Then
                    Me.MemberIDField = value
                    Me.RaisePropertyChanged("MemberID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The count is a String rather than a number, so a value such as "12" needs parsing before
        ''' any arithmetic. EmitDefaultValue false omits it from the XML when it is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property PromoCount() As String
            Get
                Return Me.PromoCountField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PromoCountField, value) <> true) Then
                    Me.PromoCountField = value
                    Me.RaisePropertyChanged("PromoCount")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped false means no extra wrapper element. The Body member itself is written as the
    ''' GetPromoMemberCount element in the service namespace, so its fields appear directly as the
    ''' operation's parameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetPromoMemberCountRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="GetPromoMemberCount", Order:=0)>  _
        Public Body As QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an already filled body. The parameterless overload above leaves Body as Nothing
        ''' until it is assigned.
        ''' </summary>
        Public Sub New(ByVal Body As QuadeTo.ServiceTELLADEX.GetPromoMemberCountRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetPromoMemberCountRequestBody
        
        ''' <summary>
        ''' Order fixes MemberID before BranchID on the wire. A member left as Nothing is omitted
        ''' rather than sent empty.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public MemberID As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public BranchID As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter order matches the serialized member order. Both arguments are String, so
        ''' swapped arguments still compile.
        ''' </summary>
        Public Sub New(ByVal MemberID As String, ByVal BranchID As String)
            MyBase.New
            Me.MemberID = MemberID
            Me.BranchID = BranchID
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetPromoMemberCountResponse
        
        ''' <summary>
        ''' Read from the GetPromoMemberCountResponse element. Because the message is unwrapped,
        ''' that element's content maps straight onto the body type.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="GetPromoMemberCountResponse", Order:=0)>  _
        Public Body As QuadeTo.ServiceTELLADEX.GetPromoMemberCountResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceTELLADEX.GetPromoMemberCountResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetPromoMemberCountResponseBody
        
        ''' <summary>
        ''' Holds the actual reply data. It is Nothing when the service leaves the result element
        ''' out, because EmitDefaultValue false treats an absent element as the default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetPromoMemberCountResult As QuadeTo.ServiceTELLADEX.PromoMemberCountResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetPromoMemberCountResult As QuadeTo.ServiceTELLADEX.PromoMemberCountResponse)
            MyBase.New
            Me.GetPromoMemberCountResult = GetPromoMemberCountResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message for the Set operation; its Body is written as the SetPromoMemberCount
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SetPromoMemberCountRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="SetPromoMemberCount", Order:=0)>  _
        Public Body As QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceTELLADEX.SetPromoMemberCountRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SetPromoMemberCountRequestBody
        
        ''' <summary>
        ''' The Order values 0 to 3 fix the element sequence as PromoNo, MemberID, BranchID,
        ''' PromoCount.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public PromoNo As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public MemberID As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public BranchID As String
        
        ''' <summary>
        ''' Sent as text, so a count of 3 goes over as "3". Formatting the number is the caller's
        ''' job.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public PromoCount As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' All four parameters are String, so the compiler cannot catch arguments passed in the
        ''' wrong order. They must follow PromoNo, MemberID, BranchID, PromoCount.
        ''' </summary>
        Public Sub New(ByVal PromoNo As String, ByVal MemberID As String, ByVal BranchID As String, ByVal PromoCount As String)
            MyBase.New
            Me.PromoNo = PromoNo
            Me.MemberID = MemberID
            Me.BranchID = BranchID
            Me.PromoCount = PromoCount
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SetPromoMemberCountResponse
        
        ''' <summary>
        ''' Reply message for the Set operation, read from the SetPromoMemberCountResponse element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Name:="SetPromoMemberCountResponse", Order:=0)>  _
        Public Body As QuadeTo.ServiceTELLADEX.SetPromoMemberCountResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As QuadeTo.ServiceTELLADEX.SetPromoMemberCountResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
End Namespace
