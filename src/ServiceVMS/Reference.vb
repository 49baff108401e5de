' Defines the data contracts exchanged with a voucher service under the XML namespace
' "VoucherManagement": two list wrappers, each holding an array of per-item records.
' VoucherUsageList carries VoucherUsageData rows with typed numeric and date members.
' VoucherDataList carries VoucherData rows, all of them text, plus a Status and Description pair.
' Every class follows the same pattern: a private backing field, a property whose setter stores
' the value and raises PropertyChanged only when the guard sees a change, and an ExtensionData
' slot that lets DataContractSerializer keep unknown incoming elements so they are written back on
' a round trip.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace ServiceVMS
    
    ''' <summary>
    ''' Wrapper for an array of usage rows. DataContractAttribute takes precedence over
    ''' SerializableAttribute for DataContractSerializer, so only members marked DataMember reach
    ''' the wire there; the Serializable path (binary formatters) uses the fields directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="VoucherUsageList", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class VoucherUsageList
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Marked NonSerialized so the Serializable field-based path skips it;
        ''' DataContractSerializer fills it via IExtensibleDataObject instead, holding elements the
        ''' contract does not declare.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the field-based formatter read older payloads that lack this field
        ''' without throwing; the field is then left Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private itemsField() As VoucherUsageData
        
        ''' <summary>
        ''' The serializer reads and writes this slot directly; the setter raises no
        ''' PropertyChanged, so binding clients are never told when unknown data arrives.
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
        ''' With EmitDefaultValue false, a Nothing array is omitted from the output entirely, while
        ''' an empty array is still written as an empty element; readers must treat both as "no
        ''' rows".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property items() As VoucherUsageData()
            Get
                Return Me.itemsField
            End Get
            Set
                ' The guard compares array references, not contents: reassigning the same array
                ' raises nothing, and changing elements inside the array never raises an event for
                ' items.
                If (Object.ReferenceEquals(Me.itemsField, value) <> true) Then
                    Me.itemsField = value
                    Me.RaisePropertyChanged("items")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Only whole-property reassignments raise this event; it carries the property name as a
        ''' string matching the property declaration.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' VB RaiseEvent does nothing when no handler is attached, so setters can call this
        ''' unconditionally; handlers run synchronously on the setter's thread, after the backing
        ''' field already holds the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One usage row. Unlike VoucherData, the numeric, count and date members here are typed, so
    ''' the serializer parses them and a malformed value fails deserialization rather than reaching
    ''' the caller as text. Member names on the wire are the property names exactly, lower camel
    ''' case included; renaming a property changes the contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="VoucherUsageData", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class VoucherUsageData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' The value-type fields have no OptionalField mark; with the field-based formatter, a
        ''' payload missing them fails to load, matching IsRequired on their DataMember properties.
        ''' </summary>
        Private unitIdField As Integer
        
        Private transactionDateField As Date
        
        Private shiftField As Integer
        
        ''' <summary>
        ''' The five string members are optional on both paths: OptionalField for the field-based
        ''' formatter and EmitDefaultValue false for the data contract.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private customerIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private customerNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private bosCustomerIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private productNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private materialNoField As String
        
        Private totalCountField As Integer
        
        Private totalNominalField As Decimal
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired true means DataContractSerializer throws a SerializationException when the
        ''' element is absent on read; it is always written, since EmitDefaultValue stays true, so
        ''' zero still goes out. Having no Order, it sorts ahead of every ordered member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property unitId() As Integer
            Get
                Return Me.unitIdField
            End Get
            Set
                ' Value comparison: setting 5 when 5 is stored raises no event. The same shape
                ' guards shift and totalCount.
                If (Me.unitIdField.Equals(value) <> true) Then
                    Me.unitIdField = value
                    Me.RaisePropertyChanged("unitId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order values only rank members relative to each other; members without Order come first,
        ''' then ascending Order, with ties broken alphabetically.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=1)>  _
        Public Property transactionDate() As Date
            Get
                Return Me.transactionDateField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind, so assigning the same instant
                ' with a different Kind (say Utc over Local) is treated as no change: the stored
                ' Kind is kept and no event fires.
                If (Me.transactionDateField.Equals(value) <> true) Then
                    Me.transactionDateField = value
                    Me.RaisePropertyChanged("transactionDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required like unitId, so a missing shift element fails the whole read; the setter's
        ''' value guard works like unitId's.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=2)>  _
        Public Property shift() As Integer
            Get
                Return Me.shiftField
            End Get
            Set
                If (Me.shiftField.Equals(value) <> true) Then
                    Me.shiftField = value
                    Me.RaisePropertyChanged("shift")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' String members use reference equality in the setter and are omitted on write when
        ''' Nothing; an empty string is still written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property customerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                ' Reference check, not text check: a freshly built string "A1" replacing a
                ' different instance holding "A1" is stored and raises an event, while reassigning
                ' the same instance does not.
                If (Object.ReferenceEquals(Me.customerIdField, value) <> true) Then
                    Me.customerIdField = value
                    Me.RaisePropertyChanged("customerId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property customerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.customerNameField, value) <> true) Then
                    Me.customerNameField = value
                    Me.RaisePropertyChanged("customerName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property bosCustomerId() As String
            Get
                Return Me.bosCustomerIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.bosCustomerIdField, value) <> true) Then
                    Me.bosCustomerIdField = value
                    Me.RaisePropertyChanged("bosCustomerId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' productName and materialNo follow the same omit-when-Nothing and reference-guard rules
        ''' as the customer fields above.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property productName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.productNameField, value) <> true) Then
                    Me.productNameField = value
                    Me.RaisePropertyChanged("productName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property materialNo() As String
            Get
                Return Me.materialNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.materialNoField, value) <> true) Then
                    Me.materialNoField = value
                    Me.RaisePropertyChanged("materialNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required count; a payload omitting it fails to deserialize instead of defaulting to
        ''' zero.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=8)>  _
        Public Property totalCount() As Integer
            Get
                Return Me.totalCountField
            End Get
            Set
                If (Me.totalCountField.Equals(value) <> true) Then
                    Me.totalCountField = value
                    Me.RaisePropertyChanged("totalCount")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Required decimal total, always written because EmitDefaultValue is left at its default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=9)>  _
        Public Property totalNominal() As Decimal
            Get
                Return Me.totalNominalField
            End Get
            Set
                ' Decimal.Equals ignores scale: with 1.0 stored, assigning 1.00 counts as equal,
                ' so the field keeps 1.0, its serialized text stays "1.0", and no event fires.
                If (Me.totalNominalField.Equals(value) <> true) Then
                    Me.totalNominalField = value
                    Me.RaisePropertyChanged("totalNominal")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same raise helper as VoucherUsageList; each class holds its own event, so handlers
        ''' attach per instance.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapper for voucher records with a Status and Description pair alongside the array. All
    ''' three members are optional and omitted when Nothing, so an empty response may carry none of
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="VoucherDataList", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class VoucherDataList
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private itemsField() As VoucherData
        
        ''' <summary>
        ''' Status and Description are kept as free text; nothing here interprets their values.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same array semantics as VoucherUsageList.items: omitted when Nothing, empty element when
        ''' empty, and reference-only change detection.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property items() As VoucherData()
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
        
        ''' <summary>
        ''' Order 1 places Status after items (unordered) and before Description (Order 2) in the
        ''' written XML.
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
                ' Reference guard as on Status; an equal-text but distinct string still raises an
                ' event.
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises synchronously after the field update, with no effect when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One voucher record. Every member, including dates, nominal amounts and flags, is a String,
    ''' so the serializer does no type checking or parsing, and any conversion must be done by
    ''' whoever reads these properties; a malformed date or amount passes through unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="VoucherData", [Namespace]:="VoucherManagement"),  _
     System.SerializableAttribute()>  _
    Public Class VoucherData
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' All fields are OptionalField, so the field-based formatter tolerates any of them being
        ''' absent; each stays Nothing in that case.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoucherNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoucherTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoucherNominalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MultiProductField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FlagPromoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoucherActiveDateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VoucherExpDateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SubCustomerIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TransactionNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TransactionDateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TransactionShiftField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TransactionUnitNoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TransactionUnitNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TransactionUnitIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductCodeTransactionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductNameTransactionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UsageDateTimeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UsageUsernameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsValidField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsUsedField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdateDateField As String
        
        ''' <summary>
        ''' Like the list classes, this slot holds unknown elements for round-tripping and raises no
        ''' change event.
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
        ''' VoucherNo and VoucherType carry no Order, so they are written first, alphabetically
        ''' (VoucherNo, then VoucherType), ahead of the ordered members.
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
        ''' Omitted from output when Nothing, like every member of this class.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property VoucherType() As String
            Get
                Return Me.VoucherTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VoucherTypeField, value) <> true) Then
                    Me.VoucherTypeField = value
                    Me.RaisePropertyChanged("VoucherType")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordering starts at 2; Order values only rank members, so the order in the XML is
        ''' unchanged as long as values increase.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public Property VoucherNominal() As String
            Get
                Return Me.VoucherNominalField
            End Get
            Set
                ' The nominal is compared by reference as a string, not as an amount: "100"
                ' replacing "100.00" is a change and raises an event.
                If (Object.ReferenceEquals(Me.VoucherNominalField, value) <> true) Then
                    Me.VoucherNominalField = value
                    Me.RaisePropertyChanged("VoucherNominal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public Property ProductCode() As String
            Get
                Return Me.ProductCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductCodeField, value) <> true) Then
                    Me.ProductCodeField = value
                    Me.RaisePropertyChanged("ProductCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public Property MultiProduct() As String
            Get
                Return Me.MultiProductField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MultiProductField, value) <> true) Then
                    Me.MultiProductField = value
                    Me.RaisePropertyChanged("MultiProduct")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public Property FlagPromo() As String
            Get
                Return Me.FlagPromoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FlagPromoField, value) <> true) Then
                    Me.FlagPromoField = value
                    Me.RaisePropertyChanged("FlagPromo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Activation and expiry dates are text in whatever format the peer sends; two strings for
        ''' the same instant in different formats are not equal here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=6)>  _
        Public Property VoucherActiveDate() As String
            Get
                Return Me.VoucherActiveDateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VoucherActiveDateField, value) <> true) Then
                    Me.VoucherActiveDateField = value
                    Me.RaisePropertyChanged("VoucherActiveDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=7)>  _
        Public Property VoucherExpDate() As String
            Get
                Return Me.VoucherExpDateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VoucherExpDateField, value) <> true) Then
                    Me.VoucherExpDateField = value
                    Me.RaisePropertyChanged("VoucherExpDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Element names are case-sensitive: this member is "CustomerId", while VoucherUsageData
        ''' uses "customerId"; the two contracts do not share member names.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=9)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=10)>  _
        Public Property TransactionNo() As String
            Get
                Return Me.TransactionNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TransactionNoField, value) <> true) Then
                    Me.TransactionNoField = value
                    Me.RaisePropertyChanged("TransactionNo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' TransactionDate is a String here but a typed Date in VoucherUsageData, so values cannot
        ''' be assigned across the two classes without conversion.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=11)>  _
        Public Property TransactionDate() As String
            Get
                Return Me.TransactionDateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TransactionDateField, value) <> true) Then
                    Me.TransactionDateField = value
                    Me.RaisePropertyChanged("TransactionDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=12)>  _
        Public Property TransactionShift() As String
            Get
                Return Me.TransactionShiftField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TransactionShiftField, value) <> true) Then
                    Me.TransactionShiftField = value
                    Me.RaisePropertyChanged("TransactionShift")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=13)>  _
        Public Property TransactionUnitNo() As String
            Get
                Return Me.TransactionUnitNoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TransactionUnitNoField, value) <> true) Then
                    Me.TransactionUnitNoField = value
                    Me.RaisePropertyChanged("TransactionUnitNo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=14)>  _
        Public Property TransactionUnitName() As String
            Get
                Return Me.TransactionUnitNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TransactionUnitNameField, value) <> true) Then
                    Me.TransactionUnitNameField = value
                    Me.RaisePropertyChanged("TransactionUnitName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=15)>  _
        Public Property TransactionUnitId() As String
            Get
                Return Me.TransactionUnitIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TransactionUnitIdField, value) <> true) Then
                    Me.TransactionUnitIdField = value
                    Me.RaisePropertyChanged("TransactionUnitId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=16)>  _
        Public Property ProductCodeTransaction() As String
            Get
                Return Me.ProductCodeTransactionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductCodeTransactionField, value) <> true) Then
                    Me.ProductCodeTransactionField = value
                    Me.RaisePropertyChanged("ProductCodeTransaction")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=17)>  _
        Public Property ProductNameTransaction() As String
            Get
                Return Me.ProductNameTransactionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductNameTransactionField, value) <> true) Then
                    Me.ProductNameTransactionField = value
                    Me.RaisePropertyChanged("ProductNameTransaction")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Usage time is also text; no Date parsing or time zone handling applies to it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=18)>  _
        Public Property UsageDateTime() As String
            Get
                Return Me.UsageDateTimeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UsageDateTimeField, value) <> true) Then
                    Me.UsageDateTimeField = value
                    Me.RaisePropertyChanged("UsageDateTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=19)>  _
        Public Property UsageUsername() As String
            Get
                Return Me.UsageUsernameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UsageUsernameField, value) <> true) Then
                    Me.UsageUsernameField = value
                    Me.RaisePropertyChanged("UsageUsername")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsValid and IsUsed are string flags: their accepted values are whatever the peer sends,
        ''' and Nothing means the element was absent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=20)>  _
        Public Property IsValid() As String
            Get
                Return Me.IsValidField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IsValidField, value) <> true) Then
                    Me.IsValidField = value
                    Me.RaisePropertyChanged("IsValid")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=21)>  _
        Public Property IsUsed() As String
            Get
                Return Me.IsUsedField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IsUsedField, value) <> true) Then
                    Me.IsUsedField = value
                    Me.RaisePropertyChanged("IsUsed")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Highest Order, so UpdateDate is the last element written for each record.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=22)>  _
        Public Property UpdateDate() As String
            Get
                Return Me.UpdateDateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdateDateField, value) <> true) Then
                    Me.UpdateDateField = value
                    Me.RaisePropertyChanged("UpdateDate")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raise helper for this class; property names passed in match the declarations exactly, so
        ''' bindings keyed on those names update.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
