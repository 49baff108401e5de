Namespace ServiceImEx
    
    ''' <summary>
    ''' Wraps an array of attendance records so a whole batch travels as one XML object. The
    ''' attributes place it under the XML namespace named in XmlTypeAttribute, let the debugger step
    ''' over its members, and mark it as plain code rather than a designer component.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserAttendanceList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the array reference that the setter is given, and starts as Nothing. While it is
        ''' Nothing, XmlSerializer writes no attendance element at all.
        ''' </summary>
        Private attendanceField() As M_UserAttendance
        
        ''' <summary>
        ''' XmlArrayAttribute writes the array as one wrapper element named attendance, with one
        ''' child per M_UserAttendance item. Each child holds the inherited EntityKey first,
        ''' followed by its own elements in Order 0 to 6.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property attendance() As M_UserAttendance()
            Get
                Return Me.attendanceField
            End Get
            Set
                Me.attendanceField = value
                ' The event fires on every assignment, even when the same array is stored again.
                ' Changing an element inside the array goes through no setter here, so listeners
                ' get no notice of it.
                Me.RaisePropertyChanged("attendance")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with Implements so that code working through INotifyPropertyChanged receives
        ''' the same event the setters raise.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Single notifier for this class. RaiseEvent does nothing when no handler is attached, so
        ''' setters can call it without checking. Being Protected, only this class and its
        ''' subclasses can announce changes.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One attendance record: an integer ID, string user, branch, type and file-number fields, a
    ''' required timestamp and an optional upload timestamp. Its setters call RaisePropertyChanged,
    ''' which it does not declare but reaches through EntityObject, so how notification behaves is
    ''' decided by that base chain.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class M_UserAttendance
        Inherits EntityObject
        
        ''' <summary>
        ''' Integer defaulting to 0, so a record whose ID was never set still writes an ID element
        ''' containing 0 rather than leaving it out.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' String fields like this start as Nothing. XmlSerializer leaves a Nothing string out of
        ''' the output, and on reading, a missing element leaves the field Nothing.
        ''' </summary>
        Private userIdField As String
        
        Private branchIdField As String
        
        Private attendanceTypeField As String
        
        ''' <summary>
        ''' Date is a value type, so this element is always written. An unset value goes out as
        ''' Date's minimum value, never as an absent element.
        ''' </summary>
        Private attendanceDateTimeField As Date
        
        Private exportedFileNoField As String
        
        ''' <summary>
        ''' Nullable so that "no upload time yet" can be stored apart from any real time, unlike
        ''' attendanceDateTimeField, which can never be empty.
        ''' </summary>
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order values 0 to 6 fix the element sequence within this class. Once Order is used,
        ''' XmlSerializer requires every serialized member of the type to carry one, so a new
        ''' property needs its own Order or the type cannot be serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' The names passed to RaisePropertyChanged are literals matching each property's
                ' name. Renaming a property needs its literal changed too, since nothing checks
                ' them.
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AttendanceType() As String
            Get
                Return Me.attendanceTypeField
            End Get
            Set
                Me.attendanceTypeField = value
                Me.RaisePropertyChanged("AttendanceType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AttendanceDateTime() As Date
            Get
                Return Me.attendanceDateTimeField
            End Get
            Set
                Me.attendanceDateTimeField = value
                Me.RaisePropertyChanged("AttendanceDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable true means Nothing is still written, as an empty element marked
        ''' xsi:nil="true", and such an element reads back as Nothing. Without it the element would
        ''' simply be dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                ' Assigning Nothing is valid here and still raises the change notification under
                ' the name UploadDateTime.
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for the entity types listed in XmlInclude. The list tells XmlSerializer about
    ''' each derived class, so a member declared as EntityObject is written with an xsi:type naming
    ''' the real class and read back as that class. Because the class is MustInherit, an element
    ''' without such a type name cannot become an object. A new derived class must be added to this
    ''' list before it can pass through an EntityObject-typed member.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Region)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemUnit)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemZone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_OwnUse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SalesReturn)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_DODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_DO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Customer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PurchaseReturn)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_GR)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Supplier)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoPurchase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMultiLevelPrice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGroupBuy)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_TopUpIsmart)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAttendance)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_IsmartItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_BranchPing2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(X_Device)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_SubRegion)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Branch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchGrouping)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroupDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_AksesGroupMember)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_User)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_UserAccessGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_UnitOfMeasure)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemCategoryType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_Item)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_BOM)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemGroup)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(I_ItemGrouping)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_Zone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_BranchZone)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_ProductionDetail)),  _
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
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoBundlingDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemBuy)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoItemGroupGet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoMultiLevelPriceDet)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PromoPurchaseSpecPrice)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_PriceList)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PODetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_GRDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PurchaseReturnDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(M_CustomerBranch)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PriceChange)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_SalesReturnDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_OwnUseDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Reconcile)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_ReconcileDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Waste)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_WasteDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PermintaanBarang)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_PermintaanBarangDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_Transfer)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(T_TransferDetail)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockMovement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(R_StockDetail)),  _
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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public MustInherit Class EntityObject
        Inherits Global.QuadeTo.ServiceImEx.StructuralObject
        
        ''' <summary>
        ''' The one field declared here, shared by every derived entity; it may be Nothing, in which
        ''' case no EntityKey element is written.
        ''' </summary>
        Private entityKeyField As EntityKey
        
        ''' <summary>
        ''' Order 0 is counted within EntityObject alone. XmlSerializer writes base-class members
        ''' before derived ones, so EntityKey comes before a derived class's own Order 0 element,
        ''' such as ID in M_UserAttendance.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EntityKey() As EntityKey
            Get
                Return Me.entityKeyField
            End Get
            Set
                Me.entityKeyField = value
                ' RaisePropertyChanged here is inherited from the base class above EntityObject,
                ' not declared in this class.
                Me.RaisePropertyChanged("EntityKey")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes an identity as two names plus a list of key/value members. Since it does not
    ''' derive from EntityObject, it declares its own PropertyChanged event and notifier.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EntityKey
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private entitySetNameField As String
        
        Private entityContainerNameField As String
        
        ''' <summary>
        ''' Serialized like the other arrays, as a wrapper element with one child per
        ''' EntityKeyMember, in array order. Nothing and an empty array give different output:
        ''' Nothing omits the element, while an empty array writes an empty wrapper that reads back
        ''' as a zero-length array.
        ''' </summary>
        Private entityKeyValuesField() As EntityKeyMember
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EntitySetName() As String
            Get
                Return Me.entitySetNameField
            End Get
            Set
                Me.entitySetNameField = value
                Me.RaisePropertyChanged("EntitySetName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EntityContainerName() As String
            Get
                Return Me.entityContainerNameField
            End Get
            Set
                Me.entityContainerNameField = value
                Me.RaisePropertyChanged("EntityContainerName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property EntityKeyValues() As EntityKeyMember()
            Get
                Return Me.entityKeyValuesField
            End Get
            Set
                Me.entityKeyValuesField = value
                Me.RaisePropertyChanged("EntityKeyValues")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EntityKeyMember
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Pairs a key name with Value. Nothing in this class checks that keys are non-empty or
        ''' unique across an EntityKeyValues array, so duplicates pass through as given.
        ''' </summary>
        Private keyField As String
        
        ''' <summary>
        ''' Declared as Object so any value can be stored. XmlSerializer records the runtime type as
        ''' xsi:type: an Integer 5 becomes an element with xsi:type="xsd:int" and content 5, and
        ''' reads back as Integer. A value of a class the serializer has not been told about cannot
        ''' be written.
        ''' </summary>
        Private valueField As Object
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
                Me.RaisePropertyChanged("Key")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As Object
            Get
                Return Me.valueField
            End Get
            Set
                ' Replacing Value with a value of another type is allowed and raises the same
                ' Value notification; listeners must check the type themselves.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same wrapper pattern as UserAttendanceList, but for an array of M_Member, with the array
    ''' element named member.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MemberList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private memberField() As M_Member
        
        ''' <summary>
        ''' The lower-case property name is used as the XML element name exactly as written, so
        ''' renaming the property changes the XML that is produced and accepted.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property member() As M_Member()
            Get
                Return Me.memberField
            End Get
            Set
                Me.memberField = value
                ' As with attendance, only replacing the whole array raises this notification;
                ' edits to individual M_Member items do not pass through here.
                Me.RaisePropertyChanged("member")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
