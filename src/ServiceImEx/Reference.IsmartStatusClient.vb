' Defines the XML data shapes and the SOAP client through which the program exchanges records with
' a remote service. Each data class keeps its values in private fields and raises PropertyChanged
' from every property setter, so bound listeners see each assignment. XmlSerializer attributes fix
' element order, the XML namespace and how null values are written, so these shapes must stay in
' step with the service's schema. ServiceImExSoapClient hands every call straight to its
' ClientBase channel: get* calls fetch lists, put* calls send lists and return an ImExStatus, and
' confirm* calls take an ImExStatus and return an Integer.
Namespace ServiceImEx
    
    ''' <summary>
    ''' Wrapper that getIsmart returns, holding the fetched M_IsmartItem records in one array
    ''' property. XmlType places it in the same XML namespace as the other types here, which the
    ''' service's messages must match. DebuggerStepThrough makes the debugger step over its
    ''' accessors, and DesignerCategory("code") makes the designer open it as plain code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class IsmartItemList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for Ismart. It stays Nothing until assigned. When reading XML,
        ''' XmlSerializer leaves it Nothing if the Ismart wrapper element is absent and gives an
        ''' empty array if the wrapper is present with no items, so callers must handle both.
        ''' </summary>
        Private ismartField() As M_IsmartItem
        
        ''' <summary>
        ''' XmlArray writes one Ismart wrapper element containing one child per array entry, and
        ''' those children are named after the item type because no XmlArrayItem is given. Order 0
        ''' is the only ordered member, so it is the first child.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property Ismart() As M_IsmartItem()
            Get
                Return Me.ismartField
            End Get
            Set
                ' Storing the reference does not copy the array, so later edits to its elements
                ' are visible through the property but raise no event. Only replacing the whole
                ' array notifies listeners.
                Me.ismartField = value
                ' Fires on every assignment, even when the same array is assigned again. The
                ' string must match the property name exactly, or binding code listening for
                ' "Ismart" will not react.
                Me.RaisePropertyChanged("Ismart")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared per class rather than inherited because IsmartItemList inherits Object
        ''' directly; only handlers attached to this instance are called.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so only this class or a subclass can signal a change; the setters are the only
        ''' callers shown.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB's RaiseEvent does nothing when no handler is attached, so setting properties on
            ' an unbound instance costs only the argument allocation. Handlers run synchronously
            ' on the setter's thread, so an exception in a handler surfaces from the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One record returned inside IsmartItemList. It inherits EntityObject, and the
    ''' RaisePropertyChanged its setters call comes from that base, since this class declares none.
    ''' Its twelve elements are serialized in the fixed Order 0 to 11, from Product through
    ''' IsmartID. Strings and nullable values may be absent, while IsmartID is a plain Integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_IsmartItem
        Inherits QuadeTo.ServiceImEx.EntityObject
        
        Private productField As String
        
        Private typeField As String
        
        Private voucherTypeField As String
        
        Private voucherTypeDescField As String
        
        ''' <summary>
        ''' Nullable so that a missing amount stays distinct from 0.0. Amount's IsNullable attribute
        ''' writes Nothing as an explicit nil element.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private itemIDField As String
        
        ''' <summary>
        ''' Nullable Integer so that an unset status is not mistaken for 0. Like Amount, it is
        ''' written as nil when Nothing.
        ''' </summary>
        Private stsActiveField As System.Nullable(Of Integer)
        
        Private entryUserField As String
        
        ''' <summary>
        ''' Nullable Date. Nothing means no entry date was sent, as opposed to Date.MinValue, which
        ''' a plain Date field would default to.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The only non-nullable field in this class, so a record read without an IsmartID element
        ''' keeps 0 here instead of Nothing.
        ''' </summary>
        Private ismartIDField As Integer
        
        ''' <summary>
        ''' XmlSerializer requires that, once any member of a type has an Order, every serialized
        ''' member has one. Here the orders run 0 to 11 without gaps, and changing or reordering
        ''' them changes the element sequence sent and expected on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Product() As String
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
                ' Each setter in this class follows the same pattern: store the value, then notify
                ' with the literal property name. Renaming a property without updating its string
                ' leaves listeners waiting for the old name.
                Me.RaisePropertyChanged("Product")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                ' Type hides no member here; the property name is used as it stands, and the
                ' notification string is "Type".
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property VoucherType() As String
            Get
                Return Me.voucherTypeField
            End Get
            Set
                Me.voucherTypeField = value
                Me.RaisePropertyChanged("VoucherType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property VoucherTypeDesc() As String
            Get
                Return Me.voucherTypeDescField
            End Get
            Set
                Me.voucherTypeDescField = value
                Me.RaisePropertyChanged("VoucherTypeDesc")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable:=true makes XmlSerializer write an element marked xsi:nil when Amount is
        ''' Nothing, instead of leaving it out. A nil element read back sets Nothing rather than 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property Amount() As System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        ''' <summary>
        ''' String without IsNullable, so a Nothing value is simply omitted from the XML. On
        ''' reading, an absent ItemID element leaves Nothing, and an empty element gives an empty
        ''' string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        ''' <summary>
        ''' Same nil handling as Amount. Position 6 keeps StsActive between ItemID and EntryUser in
        ''' the element sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property StsActive() As System.Nullable(Of Integer)
            Get
                Return Me.stsActiveField
            End Get
            Set
                Me.stsActiveField = value
                Me.RaisePropertyChanged("StsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Date written as nil when Nothing. When present, the date is written in XML
        ''' dateTime form, so time and any offset information travel with it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        ''' <summary>
        ''' Mirrors EntryDate at position 10, so the update stamp follows UpdateUser on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        ''' <summary>
        ''' IsmartID is always written, even when 0, because a non-nullable Integer has no "absent"
        ''' state for XmlSerializer to leave out. It is the last element, at Order 11.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property IsmartID() As Integer
            Get
                Return Me.ismartIDField
            End Get
            Set
                Me.ismartIDField = value
                Me.RaisePropertyChanged("IsmartID")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One outcome entry in an ImExStatus, pairing an id string with an integer success value. The
    ''' put* calls return it inside ImExStatus, and the confirm* calls accept it the same way. The
    ''' meaning of particular success numbers is not fixed by this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ImExStatusData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept as a string, so ids of any format can be reported. It is omitted from the XML when
        ''' Nothing.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Plain Integer, so it is always serialized and reads back as 0 when the element is
        ''' missing.
        ''' </summary>
        Private successField As Integer
        
        ''' <summary>
        ''' The lowercase property name is the XML element name as well, because no ElementName is
        ''' given. The XML name is case-sensitive even though VB identifiers are not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' The event reports "id" in lowercase to match the declared property name, which
                ' case-sensitive binding lookups depend on.
                Me.RaisePropertyChanged("id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property success() As Integer
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
                ' Raised on every assignment, so setting success to the same value still notifies
                ' listeners.
                Me.RaisePropertyChanged("success")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Envelope of per-record outcomes: the return type of every put* call and the argument type of
    ''' every confirm* call on the client below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ImExStatus
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until assigned or deserialized. As with IsmartItemList, an absent status wrapper
        ''' reads as Nothing and an empty one reads as a zero-length array, so check both before
        ''' indexing.
        ''' </summary>
        Private statusField() As ImExStatusData
        
        ''' <summary>
        ''' Serialized as a status wrapper element whose children are named after ImExStatusData, at
        ''' Order 0, the only ordered member.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property status() As ImExStatusData()
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                ' Assigning a new array notifies listeners, but changing an element's id or
                ' success raises only that element's own event, not this one.
                Me.RaisePropertyChanged("status")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Abstract root whose XmlInclude list tells XmlSerializer every concrete type it may meet
    ''' where a base-typed value is declared. With the list, such a value is written with an
    ''' xsi:type naming its real class and read back as that class. A type left off the list cannot
    ''' be serialized through a base-typed reference and makes XmlSerializer throw
    ''' InvalidOperationException. The list includes EntityObject and M_IsmartItem, so any new
    ''' transmitted entity needs its own entry here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PurchaseReturnDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_OwnUseDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Reconcile)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockMovement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoPurchase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoPurchaseSpecPrice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMultiLevelPriceDet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBundlingDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemBuy)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityObject)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAttendance)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_IsmartItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_BranchPing2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_Device)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Region)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_SubRegion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Branch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchGrouping)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroupDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroupMember)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_User)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAccessGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_UnitOfMeasure)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemCategoryType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_Item)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemUnit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemZone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_BOM)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemGrouping)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Zone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchZone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PriceChange)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PriceChangeDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_GroupMember)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Member)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_CouponGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Coupon)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Promo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoCouponGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoLimit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMemberLimit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoGroupMemberLimit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoDiscount)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoDiscountAmount)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBundling)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGroupBuy)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGroupGet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMultiLevelPrice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Supplier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_PriceList)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_GR)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_GRDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PurchaseReturn)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Customer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_CustomerBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_DO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_DODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SalesReturn)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SalesReturnDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_OwnUse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_ReconcileDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Waste)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_WasteDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PermintaanBarang)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PermintaanBarangDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Transfer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_TransferDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockOnHand)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Shift)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_BPPShift)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_BPPShiftDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_BPPShiftPayment)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2Detail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2PaymentMethod)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2BOM)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2Promo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_POS2PromoDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_BPP)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_BPPDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(S_BPPPaymentMethod)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(vWOProduction)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(vWOProductionDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Production)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_ProductionDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_TopUpIsmart)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public MustInherit Class StructuralObject
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Provides PropertyChanged to every class that derives from StructuralObject, so
        ''' subclasses declare no event of their own.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected helper through which subclasses raise the shared event; the sender passed is
        ''' always the derived instance.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously, and with none attached, RaiseEvent is a no-op.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy that implements ServiceImExSoap by passing each call, with unchanged arguments, to the
    ''' channel held by ClientBase. It adds no retries, caching or checks, so exceptions from the
    ''' channel (communication faults, timeouts, SOAP faults) reach the caller as they are. After a
    ''' fault, ClientBase leaves the client unusable, so it should be aborted and recreated. Calls
    ''' block until the reply arrives.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceImExSoapClient
        Inherits System.ServiceModel.ClientBase(Of QuadeTo.ServiceImEx.ServiceImExSoap)
        Implements QuadeTo.ServiceImEx.ServiceImExSoap
        
        ''' <summary>
        ''' Reads the endpoint for the ServiceImExSoap contract from configuration. ClientBase
        ''' throws if no such endpoint exists, or if several exist and none is named.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects one named endpoint element from configuration, which is how to pick one when
        ''' several endpoints serve this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration for binding and behaviors but overrides its address. The
        ''' string is turned into an EndpointAddress, so a malformed URI throws here, before any
        ''' call is made.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload but takes a ready EndpointAddress, so identity settings
        ''' attached to the address are kept.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely from code; no configuration file is read, so binding limits
        ''' such as message size must be set on the passed binding.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Sends attendance records and returns the service's ImExStatus. MyBase.Channel creates
        ''' the channel on first access, and the first call opens it implicitly.
        ''' </summary>
        Public Function putUserAttendance(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.UserAttendanceList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putUserAttendance
            Return MyBase.Channel.putUserAttendance(token, list)
        End Function
        
        ''' <summary>
        ''' The date is bracketed because Date is a VB keyword; it is sent unchanged. The returned
        ''' IsmartItemList's Ismart array may be Nothing or empty.
        ''' </summary>
        Public Function getIsmart(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.IsmartItemList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getIsmart
            Return MyBase.Channel.getIsmart(token, [date])
        End Function
        
        ''' <summary>
        ''' The only Sub on the contract: nothing comes back, so the caller learns of failures only
        ''' through exceptions thrown by the channel.
        ''' </summary>
        Public Sub branchPing(ByVal data As QuadeTo.ServiceImEx.PingData) Implements QuadeTo.ServiceImEx.ServiceImExSoap.branchPing
            MyBase.Channel.branchPing(data)
        End Sub
        
        ''' <summary>
        ''' The first of many get* calls that take a token and a date and return a list type. Each
        ''' forwards both arguments unchanged, and any filtering by date happens at the service.
        ''' </summary>
        Public Function getRegion(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.RegionList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getRegion
            Return MyBase.Channel.getRegion(token, [date])
        End Function
        
        Public Function getSubRegion(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.SubRegionList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getSubRegion
            Return MyBase.Channel.getSubRegion(token, [date])
        End Function
        
        Public Function getBranch(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.BranchList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getBranch
            Return MyBase.Channel.getBranch(token, [date])
        End Function
        
        Public Function getBranchDetail(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.BranchDetailList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getBranchDetail
            Return MyBase.Channel.getBranchDetail(token, [date])
        End Function
        
        Public Function getBranchGroup(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.BranchGroupList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getBranchGroup
            Return MyBase.Channel.getBranchGroup(token, [date])
        End Function
        
        Public Function getAccessGroup(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.AccessGroupList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getAccessGroup
            Return MyBase.Channel.getAccessGroup(token, [date])
        End Function
        
        ''' <summary>
        ''' Unlike most get* calls, the branch id sits between token and date. Arguments are
        ''' positional on the wire, so their order must match the contract.
        ''' </summary>
        Public Function getUser(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.UserList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getUser
            Return MyBase.Channel.getUser(token, branchID, [date])
        End Function
        
        Public Function getUOM(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.UOMList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getUOM
            Return MyBase.Channel.getUOM(token, [date])
        End Function
        
        Public Function getItemCategoryType(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.ItemCategoryTypeList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getItemCategoryType
            Return MyBase.Channel.getItemCategoryType(token, [date])
        End Function
        
        Public Function getItemCategory(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.ItemCategoryList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getItemCategory
            Return MyBase.Channel.getItemCategory(token, [date])
        End Function
        
        Public Function getItem(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.ItemList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getItem
            Return MyBase.Channel.getItem(token, [date])
        End Function
        
        Public Function getBOM(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.BOMList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getBOM
            Return MyBase.Channel.getBOM(token, [date])
        End Function
        
        Public Function getItemGroup(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.ItemGroupList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getItemGroup
            Return MyBase.Channel.getItemGroup(token, [date])
        End Function
        
        Public Function getZone(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.ZoneList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getZone
            Return MyBase.Channel.getZone(token, [date])
        End Function
        
        ''' <summary>
        ''' Same token, branch, date shape as getUser; a branchID of Nothing is forwarded as it is.
        ''' </summary>
        Public Function getPriceChange(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.PriceChangeList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getPriceChange
            Return MyBase.Channel.getPriceChange(token, branchID, [date])
        End Function
        
        Public Function getMemberGroup(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.MemberGroupList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getMemberGroup
            Return MyBase.Channel.getMemberGroup(token, [date])
        End Function
        
        ''' <summary>
        ''' Keyed by strKey instead of a date, so it looks members up by that key rather than by a
        ''' date; the returned type is MemberDataList, not the MemberList that putMember sends.
        ''' </summary>
        Public Function getMember(ByVal token As String, ByVal strKey As String) As QuadeTo.ServiceImEx.MemberDataList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getMember
            Return MyBase.Channel.getMember(token, strKey)
        End Function
        
        ''' <summary>
        ''' Parameter spelled branchId here but branchID elsewhere; VB ignores the case difference,
        ''' and only the position matters to the call.
        ''' </summary>
        Public Function getItemDetail(ByVal token As String, ByVal branchId As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.ItemDetailList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getItemDetail
            Return MyBase.Channel.getItemDetail(token, branchId, [date])
        End Function
        
        Public Function getCouponGroup(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.CouponGroupList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getCouponGroup
            Return MyBase.Channel.getCouponGroup(token, [date])
        End Function
        
        Public Function getCoupon(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.CouponList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getCoupon
            Return MyBase.Channel.getCoupon(token, [date])
        End Function
        
        ''' <summary>
        ''' Counterpart of getCoupon, sending a CouponList and getting per-record outcomes back as
        ''' an ImExStatus.
        ''' </summary>
        Public Function putCoupon(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.CouponList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putCoupon
            Return MyBase.Channel.putCoupon(token, list)
        End Function
        
        ''' <summary>
        ''' Promotions are fetched per branch and date; the many T_Promo* types listed on
        ''' StructuralObject are the shapes this list can carry.
        ''' </summary>
        Public Function getPromo(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.PromoList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getPromo
            Return MyBase.Channel.getPromo(token, branchID, [date])
        End Function
        
        Public Function getSupplier(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.SupplierList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getSupplier
            Return MyBase.Channel.getSupplier(token, [date])
        End Function
        
        ''' <summary>
        ''' Date-based supplier price fetch; getSupplierPrice2 below returns the same list type but
        ''' selects by supplier.
        ''' </summary>
        Public Function getSupplierPrice(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.SupplierPriceList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getSupplierPrice
            Return MyBase.Channel.getSupplierPrice(token, [date])
        End Function
        
        ''' <summary>
        ''' Same return type as getSupplierPrice but keyed by supplierID instead of a date.
        ''' </summary>
        Public Function getSupplierPrice2(ByVal token As String, ByVal supplierID As String) As QuadeTo.ServiceImEx.SupplierPriceList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getSupplierPrice2
            Return MyBase.Channel.getSupplierPrice2(token, supplierID)
        End Function
        
        ''' <summary>
        ''' Takes only token and branch, no date, like the other calls that have a matching confirm*
        ''' method.
        ''' </summary>
        Public Function getPO(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.POList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getPO
            Return MyBase.Channel.getPO(token, branchID)
        End Function
        
        ''' <summary>
        ''' Takes an ImExStatus, the same shape the put* calls return, and yields a bare Integer
        ''' whose meaning is set by the service; the client neither checks nor translates it.
        ''' </summary>
        Public Function confirmPO(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmPO
            Return MyBase.Channel.confirmPO(token, st)
        End Function
        
        ''' <summary>
        ''' Sends a GRList and returns an ImExStatus; like every put* call, the list is serialized
        ''' whole into one request, so its size is bounded by the binding's message limits.
        ''' </summary>
        Public Function putGR(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.GRList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putGR
            Return MyBase.Channel.putGR(token, list)
        End Function
        
        Public Function putPRet(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.PRetList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putPRet
            Return MyBase.Channel.putPRet(token, list)
        End Function
        
        Public Function getCustomer(ByVal token As String, ByVal [date] As Date) As QuadeTo.ServiceImEx.CustomerList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getCustomer
            Return MyBase.Channel.getCustomer(token, [date])
        End Function
        
        Public Function getSO(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.SOList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getSO
            Return MyBase.Channel.getSO(token, branchID)
        End Function
        
        ''' <summary>
        ''' Follows the confirmPO pattern for SO records: an ImExStatus goes in and an Integer comes
        ''' out.
        ''' </summary>
        Public Function confirmSO(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmSO
            Return MyBase.Channel.confirmSO(token, st)
        End Function
        
        ''' <summary>
        ''' SO records move in both directions: getSO fetches them per branch and putSO sends them.
        ''' </summary>
        Public Function putSO(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.SOList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putSO
            Return MyBase.Channel.putSO(token, list)
        End Function
        
        Public Function putDO(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.DOList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putDO
            Return MyBase.Channel.putDO(token, list)
        End Function
        
        Public Function putSRet(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.SRetList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putSRet
            Return MyBase.Channel.putSRet(token, list)
        End Function
        
        Public Function putOwnUse(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.OwnUseList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putOwnUse
            Return MyBase.Channel.putOwnUse(token, list)
        End Function
        
        Public Function putReconcile(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.ReconcileList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putReconcile
            Return MyBase.Channel.putReconcile(token, list)
        End Function
        
        Public Function putWaste(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.WasteList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putWaste
            Return MyBase.Channel.putWaste(token, list)
        End Function
        
        Public Function putPB(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.PBList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putPB
            Return MyBase.Channel.putPB(token, list)
        End Function
        
        ''' <summary>
        ''' getPB, confirmPB and putPB form the same fetch, confirm and send trio as the SO calls.
        ''' </summary>
        Public Function getPB(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.PBList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getPB
            Return MyBase.Channel.getPB(token, branchID)
        End Function
        
        Public Function confirmPB(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmPB
            Return MyBase.Channel.confirmPB(token, st)
        End Function
        
        Public Function putTransfer(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.TransferList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putTransfer
            Return MyBase.Channel.putTransfer(token, list)
        End Function
        
        ''' <summary>
        ''' Transfers also follow the fetch, confirm and send pattern, with getTransfer keyed by
        ''' branch only.
        ''' </summary>
        Public Function getTransfer(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.TransferList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getTransfer
            Return MyBase.Channel.getTransfer(token, branchID)
        End Function
        
        Public Function confirmTransfer(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmTransfer
            Return MyBase.Channel.confirmTransfer(token, st)
        End Function
        
        Public Function putReceive(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.ReceiveList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putReceive
            Return MyBase.Channel.putReceive(token, list)
        End Function
        
        Public Function getReceive(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.ReceiveList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getReceive
            Return MyBase.Channel.getReceive(token, branchID)
        End Function
        
        Public Function confirmReceive(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmReceive
            Return MyBase.Channel.confirmReceive(token, st)
        End Function
        
        ''' <summary>
        ''' Despite its name, it returns a ReceiveList, the same type as getReceive, and is paired
        ''' with confirmCancel below.
        ''' </summary>
        Public Function checkCancel(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.ReceiveList Implements QuadeTo.ServiceImEx.ServiceImExSoap.checkCancel
            Return MyBase.Channel.checkCancel(token, branchID)
        End Function
        
        ''' <summary>
        ''' Confirms the records checkCancel returned, using the same ImExStatus-in, Integer-out
        ''' shape as the other confirm* calls.
        ''' </summary>
        Public Function confirmCancel(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmCancel
            Return MyBase.Channel.confirmCancel(token, st)
        End Function
        
        Public Function putStockMovement(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.StockMovementList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putStockMovement
            Return MyBase.Channel.putStockMovement(token, list)
        End Function
        
        ''' <summary>
        ''' The list type is spelled stockDetailList; VB resolves it to the same type regardless of
        ''' case.
        ''' </summary>
        Public Function putStockDetail(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.stockDetailList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putStockDetail
            Return MyBase.Channel.putStockDetail(token, list)
        End Function
        
        Public Function putStockOnHand(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.StockOnHandList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putStockOnHand
            Return MyBase.Channel.putStockOnHand(token, list)
        End Function
        
        Public Function putShift(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.ShiftList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putShift
            Return MyBase.Channel.putShift(token, list)
        End Function
        
        Public Function putBPPShift(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.BPPShiftList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putBPPShift
            Return MyBase.Channel.putBPPShift(token, list)
        End Function
        
        Public Function putBPPShiftDetail(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.BPPShiftDetailList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putBPPShiftDetail
            Return MyBase.Channel.putBPPShiftDetail(token, list)
        End Function
        
        Public Function putBPPPayment(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.BPPShiftPayList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putBPPPayment
            Return MyBase.Channel.putBPPPayment(token, list)
        End Function
        
        ''' <summary>
        ''' Sends POSList; the S_POS2* types on StructuralObject's include list are the records this
        ''' payload can contain.
        ''' </summary>
        Public Function putPOS(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.POSList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putPOS
            Return MyBase.Channel.putPOS(token, list)
        End Function
        
        Public Function putBPP(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.BPPList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putBPP
            Return MyBase.Channel.putBPP(token, list)
        End Function
        
        ''' <summary>
        ''' Work orders are fetched per branch, and confirmWOProduction below acknowledges them in
        ''' the usual confirm* shape.
        ''' </summary>
        Public Function getWOProduction(ByVal token As String, ByVal branchID As String) As QuadeTo.ServiceImEx.WOProductionList Implements QuadeTo.ServiceImEx.ServiceImExSoap.getWOProduction
            Return MyBase.Channel.getWOProduction(token, branchID)
        End Function
        
        Public Function confirmWOProduction(ByVal token As String, ByVal st As QuadeTo.ServiceImEx.ImExStatus) As Integer Implements QuadeTo.ServiceImEx.ServiceImExSoap.confirmWOProduction
            Return MyBase.Channel.confirmWOProduction(token, st)
        End Function
        
        ''' <summary>
        ''' Sends ProductionList, whose records use the T_Production types listed on
        ''' StructuralObject.
        ''' </summary>
        Public Function putProduction(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.ProductionList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putProduction
            Return MyBase.Channel.putProduction(token, list)
        End Function
        
        ''' <summary>
        ''' Sends top-up records and returns per-record outcomes, like the other put* calls.
        ''' </summary>
        Public Function putTopUpIsmart(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.TopUpIsmartList) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putTopUpIsmart
            Return MyBase.Channel.putTopUpIsmart(token, list)
        End Function
        
        ''' <summary>
        ''' The only put* call with a third argument; branchId comes after the list, and swapping
        ''' positional arguments would send the list and branch in the wrong slots.
        ''' </summary>
        Public Function putMember(ByVal token As String, ByVal list As QuadeTo.ServiceImEx.MemberList, ByVal branchId As String) As QuadeTo.ServiceImEx.ImExStatus Implements QuadeTo.ServiceImEx.ServiceImExSoap.putMember
            Return MyBase.Channel.putMember(token, list, branchId)
        End Function
    End Class
End Namespace
