' Carries one promotion and its related rows as XML-serializable data objects. PromoData is the
' container: a single T_Promo header plus seventeen arrays of child records such as branches,
' coupon groups, usage limits and discounts. Each record class inherits EntityObject. Every
' property setter stores the value and then raises a change notification named after the property,
' so any bound listener sees each assignment. The XmlSerializer attributes fix the XML namespace
' and the element order, so the order of the properties here is part of the wire format. Nothing
' in these types checks values or links rows; child rows refer to the header only through their
' own PromoNo string.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Wraps one complete promotion for transfer. It implements INotifyPropertyChanged itself
    ''' because it inherits from Object rather than from EntityObject. Serializable also permits
    ''' runtime (non-XML) serialization, and the XmlType namespace must match the one the other side
    ''' expects, or elements will not bind when read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PromoData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the single header record. It is written as a plain element rather than a wrapped
        ''' array, and it stays Nothing until it is assigned or deserialized.
        ''' </summary>
        Private headerField As T_Promo
        
        ''' <summary>
        ''' This and every other array field starts as Nothing. With the default XmlArray settings,
        ''' a Nothing array is left out of the XML, while an empty array is written as an empty
        ''' wrapper element. Readers must therefore check for Nothing before looping.
        ''' </summary>
        Private branchesField() As T_PromoBranch
        
        ''' <summary>
        ''' Coupon-group rows for the promotion, kept in the same flat, unlinked form as the other
        ''' arrays.
        ''' </summary>
        Private couponGroupsField() As T_PromoCouponGroup
        
        ''' <summary>
        ''' Promotion-wide limit rows. Their element type, T_PromoLimit, is defined further down in
        ''' this file.
        ''' </summary>
        Private limitsField() As T_PromoLimit
        
        ''' <summary>
        ''' Per-member limit rows. They share the PromoNo string with the header, but nothing here
        ''' enforces that match.
        ''' </summary>
        Private memberLimitsField() As T_PromoMemberLimit
        
        ''' <summary>
        ''' Per-group-member limit rows. The field name, memberGroupLimits, reverses the word order
        ''' of its element type, T_PromoGroupMemberLimit.
        ''' </summary>
        Private memberGroupLimitsField() As T_PromoGroupMemberLimit
        
        ''' <summary>
        ''' Percentage-discount rows typed T_PromoDiscount. The XML wrapper takes the property name,
        ''' and each item element is named after the type.
        ''' </summary>
        Private discountPercentsField() As T_PromoDiscount
        
        Private discountAmountsField() As T_PromoDiscountAmount
        
        ''' <summary>
        ''' Parent rows for bundles. Their detail rows sit in a separate array, and PromoData holds
        ''' no link between the two.
        ''' </summary>
        Private bundlingsField() As T_PromoBundling
        
        Private bundlingDetailsField() As T_PromoBundlingDetail
        
        ''' <summary>
        ''' The buy-side and get-side item arrays are stored independently. Any pairing between them
        ''' has to be done by code that reads this object.
        ''' </summary>
        Private buyItemsField() As T_PromoItemBuy
        
        Private getItemsField() As T_PromoItemGet
        
        Private buyItemGroupsField() As T_PromoItemGroupBuy
        
        Private getItemGroupsField() As T_PromoItemGroupGet
        
        ''' <summary>
        ''' Multi-level price rows. Their details are kept in the next array, as flat rows with no
        ''' nesting.
        ''' </summary>
        Private multiLevelsField() As T_PromoMultiLevelPrice
        
        Private multiLevelDetailsField() As T_PromoMultiLevelPriceDet
        
        ''' <summary>
        ''' Purchase rows, followed by their special-price details in a second flat array.
        ''' </summary>
        Private purchasesField() As T_PromoPurchase
        
        Private purchaseDetailsField() As T_PromoPurchaseSpecPrice
        
        ''' <summary>
        ''' XmlSerializer requires Order on all serialized members or on none of them. A new
        ''' property without Order makes serializer construction fail. The numbers fix the output
        ''' sequence: header first, then branches, through to purchaseDetails at 17.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Promo
            Get
                Return Me.headerField
            End Get
            Set
                ' There is no equality check, so assigning the same header again still raises
                ' PropertyChanged. Changing a field inside the existing header does not raise
                ' anything at this level.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes a "branches" wrapper element. Each item inside it gets the default item
        ''' name, which is the type name T_PromoBranch.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As T_PromoBranch()
            Get
                Return Me.branchesField
            End Get
            Set
                ' Only the array reference is stored. Replacing one slot, as in branches(0) = x,
                ' raises no event; only assigning a whole array does.
                Me.branchesField = value
                ' The string must match the property name exactly, because listeners compare names
                ' as text. A typo here fails silently.
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places couponGroups directly after branches in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property couponGroups() As T_PromoCouponGroup()
            Get
                Return Me.couponGroupsField
            End Get
            Set
                ' The caller keeps its own reference to the array, so later edits the caller makes
                ' through that reference are also visible here.
                Me.couponGroupsField = value
                Me.RaisePropertyChanged("couponGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a "limits" wrapper holding T_PromoLimit items. Each item carries its own
        ''' PromoNo rather than inheriting the header's.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3)>  _
        Public Property limits() As T_PromoLimit()
            Get
                Return Me.limitsField
            End Get
            Set
                ' As with the other arrays, assigning Nothing clears the rows, and the element is
                ' then omitted when serialized.
                Me.limitsField = value
                Me.RaisePropertyChanged("limits")
            End Set
        End Property
        
        ''' <summary>
        ''' memberLimits comes right after limits at Order 4. Moving it changes the element sequence
        ''' other parties may rely on.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property memberLimits() As T_PromoMemberLimit()
            Get
                Return Me.memberLimitsField
            End Get
            Set
                Me.memberLimitsField = value
                Me.RaisePropertyChanged("memberLimits")
            End Set
        End Property
        
        ''' <summary>
        ''' The wrapper element is named memberGroupLimits, while the items inside are named
        ''' T_PromoGroupMemberLimit.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property memberGroupLimits() As T_PromoGroupMemberLimit()
            Get
                Return Me.memberGroupLimitsField
            End Get
            Set
                Me.memberGroupLimitsField = value
                Me.RaisePropertyChanged("memberGroupLimits")
            End Set
        End Property
        
        ''' <summary>
        ''' The property is named discountPercents but holds T_PromoDiscount records, whose rate is
        ''' a nullable Double. Nothing here fixes the unit of that rate.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6)>  _
        Public Property discountPercents() As T_PromoDiscount()
            Get
                Return Me.discountPercentsField
            End Get
            Set
                Me.discountPercentsField = value
                Me.RaisePropertyChanged("discountPercents")
            End Set
        End Property
        
        ''' <summary>
        ''' Amount-based discounts have their own array at Order 7, separate from the percentage
        ''' rows.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
        Public Property discountAmounts() As T_PromoDiscountAmount()
            Get
                Return Me.discountAmountsField
            End Get
            Set
                Me.discountAmountsField = value
                Me.RaisePropertyChanged("discountAmounts")
            End Set
        End Property
        
        ''' <summary>
        ''' Bundle parent rows at Order 8, written before their details at Order 9.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=8)>  _
        Public Property bundlings() As T_PromoBundling()
            Get
                Return Me.bundlingsField
            End Get
            Set
                Me.bundlingsField = value
                Me.RaisePropertyChanged("bundlings")
            End Set
        End Property
        
        ''' <summary>
        ''' Bundle detail rows are a sibling array, not nested under each bundling. Matching a
        ''' detail to its parent happens outside this class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=9)>  _
        Public Property bundlingDetails() As T_PromoBundlingDetail()
            Get
                Return Me.bundlingDetailsField
            End Get
            Set
                Me.bundlingDetailsField = value
                Me.RaisePropertyChanged("bundlingDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' The buy-side item list. It is paired by name only with getItems at Order 11.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=10)>  _
        Public Property buyItems() As T_PromoItemBuy()
            Get
                Return Me.buyItemsField
            End Get
            Set
                Me.buyItemsField = value
                Me.RaisePropertyChanged("buyItems")
            End Set
        End Property
        
        ''' <summary>
        ''' The get-side item list. An empty or Nothing array here is allowed by this class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=11)>  _
        Public Property getItems() As T_PromoItemGet()
            Get
                Return Me.getItemsField
            End Get
            Set
                Me.getItemsField = value
                Me.RaisePropertyChanged("getItems")
            End Set
        End Property
        
        ''' <summary>
        ''' Buy-side item-group rows, kept apart from the individual buyItems.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=12)>  _
        Public Property buyItemGroups() As T_PromoItemGroupBuy()
            Get
                Return Me.buyItemGroupsField
            End Get
            Set
                Me.buyItemGroupsField = value
                Me.RaisePropertyChanged("buyItemGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Get-side item-group rows at Order 13.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=13)>  _
        Public Property getItemGroups() As T_PromoItemGroupGet()
            Get
                Return Me.getItemGroupsField
            End Get
            Set
                Me.getItemGroupsField = value
                Me.RaisePropertyChanged("getItemGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Multi-level price parent rows, written before their details.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=14)>  _
        Public Property multiLevels() As T_PromoMultiLevelPrice()
            Get
                Return Me.multiLevelsField
            End Get
            Set
                Me.multiLevelsField = value
                Me.RaisePropertyChanged("multiLevels")
            End Set
        End Property
        
        ''' <summary>
        ''' Detail rows for the multi-level prices, again unlinked in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=15)>  _
        Public Property multiLevelDetails() As T_PromoMultiLevelPriceDet()
            Get
                Return Me.multiLevelDetailsField
            End Get
            Set
                Me.multiLevelDetailsField = value
                Me.RaisePropertyChanged("multiLevelDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' Purchase rows at Order 16, the second-to-last element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=16)>  _
        Public Property purchases() As T_PromoPurchase()
            Get
                Return Me.purchasesField
            End Get
            Set
                Me.purchasesField = value
                Me.RaisePropertyChanged("purchases")
            End Set
        End Property
        
        ''' <summary>
        ''' Purchase special-price rows are the last element, at Order 17. A new member would need
        ''' Order 18 or higher to come after them.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=17)>  _
        Public Property purchaseDetails() As T_PromoPurchaseSpecPrice()
            Get
                Return Me.purchaseDetailsField
            End Get
            Set
                Me.purchaseDetailsField = value
                Me.RaisePropertyChanged("purchaseDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' Binding code and other listeners subscribe here. The event carries only the property
        ''' name, not the old or new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so that derived classes can raise notifications for their own properties
        ''' through the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters work before any
            ' binding exists. The sender is this PromoData instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The promotion header record. Its setters call a RaisePropertyChanged reached through
    ''' EntityObject, not the one declared in PromoData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_Promo
        Inherits EntityObject
        
        ''' <summary>
        ''' Promotion number string. Every child record type in this file carries a PromoNo of its
        ''' own with the same name.
        ''' </summary>
        Private promoNoField As String
        
        Private promoNameField As String
        
        Private promoStructNameField As String
        
        ''' <summary>
        ''' The effective date range is nullable. A Nothing value is written as an element marked
        ''' xsi:nil="true" rather than being dropped.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The time window fields are typed Date. This class does nothing to separate the time of
        ''' day from the date part.
        ''' </summary>
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The seven weekday fields are nullable Short values. Nothing here restricts them to
        ''' particular numbers, so any Short or Nothing is accepted.
        ''' </summary>
        Private sundayField As System.Nullable(Of Short)
        
        Private mondayField As System.Nullable(Of Short)
        
        Private tuesdayField As System.Nullable(Of Short)
        
        Private wednesdayField As System.Nullable(Of Short)
        
        Private thursdayField As System.Nullable(Of Short)
        
        Private fridayField As System.Nullable(Of Short)
        
        Private saturdayField As System.Nullable(Of Short)
        
        ''' <summary>
        ''' MaksimalKelipatan is a nullable Double with no range check in this class.
        ''' </summary>
        Private maksimalKelipatanField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' ZoneID and GroupMemberID are free-form strings. A Nothing string has no IsNullable flag
        ''' and is simply omitted from the XML.
        ''' </summary>
        Private zoneIDField As String
        
        Private groupMemberIDField As String
        
        ''' <summary>
        ''' Audit fields: entry and update user strings, each paired with a nullable Date.
        ''' </summary>
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The header's order runs from PromoNo at 0 to UpdateDate at 21. The days of the week
        ''' occupy 7 through 13, Sunday first.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoName() As String
            Get
                Return Me.promoNameField
            End Get
            Set
                Me.promoNameField = value
                Me.RaisePropertyChanged("PromoName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoStructName() As String
            Get
                Return Me.promoStructNameField
            End Get
            Set
                Me.promoStructNameField = value
                Me.RaisePropertyChanged("PromoStructName")
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable:=true, a Nothing value still produces an element, for example
        ''' &lt;EffectiveDateFrom xsi:nil="true" /&gt;. Reading that back yields Nothing, not a
        ''' default date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                ' Assigning Nothing is stored as is and still raises the notification, the same as
                ' assigning a real date.
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        ''' <summary>
        ''' Sunday is Order 7, so the days are written Sunday through Saturday, at 7 to 13.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Sunday() As System.Nullable(Of Short)
            Get
                Return Me.sundayField
            End Get
            Set
                Me.sundayField = value
                Me.RaisePropertyChanged("Sunday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property Monday() As System.Nullable(Of Short)
            Get
                Return Me.mondayField
            End Get
            Set
                Me.mondayField = value
                Me.RaisePropertyChanged("Monday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Tuesday() As System.Nullable(Of Short)
            Get
                Return Me.tuesdayField
            End Get
            Set
                Me.tuesdayField = value
                Me.RaisePropertyChanged("Tuesday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property Wednesday() As System.Nullable(Of Short)
            Get
                Return Me.wednesdayField
            End Get
            Set
                Me.wednesdayField = value
                Me.RaisePropertyChanged("Wednesday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property Thursday() As System.Nullable(Of Short)
            Get
                Return Me.thursdayField
            End Get
            Set
                Me.thursdayField = value
                Me.RaisePropertyChanged("Thursday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property Friday() As System.Nullable(Of Short)
            Get
                Return Me.fridayField
            End Get
            Set
                Me.fridayField = value
                Me.RaisePropertyChanged("Friday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property Saturday() As System.Nullable(Of Short)
            Get
                Return Me.saturdayField
            End Get
            Set
                Me.saturdayField = value
                Me.RaisePropertyChanged("Saturday")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 14 puts MaksimalKelipatan between Saturday and Remark.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property MaksimalKelipatan() As System.Nullable(Of Double)
            Get
                Return Me.maksimalKelipatanField
            End Get
            Set
                Me.maksimalKelipatanField = value
                Me.RaisePropertyChanged("MaksimalKelipatan")
            End Set
        End Property
        
        ''' <summary>
        ''' Remark has no IsNullable flag. A Nothing value is omitted entirely, while an empty
        ''' string is written as an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ZoneID() As String
            Get
                Return Me.zoneIDField
            End Get
            Set
                Me.zoneIDField = value
                Me.RaisePropertyChanged("ZoneID")
            End Set
        End Property
        
        ''' <summary>
        ''' This string sits on the header. The group-member limit rows carry their own
        ''' GroupMemberID, and nothing compares the two.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                Me.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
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
        ''' EntryDate follows EntryUser, and likewise UpdateDate follows UpdateUser. Each date is
        ''' nil-able, while the user strings are omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A per-branch row for a promotion. It has its own effective date and time window, separate
    ''' from the header's, and nothing here reconciles the two windows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoBranch
        Inherits EntityObject
        
        ''' <summary>
        ''' Ties the row to a promotion by string value only. A row whose PromoNo differs from the
        ''' header's still serializes without error.
        ''' </summary>
        Private promoNoField As String
        
        ''' <summary>
        ''' Branch identifier. Nothing prevents two rows in the same array from having the same
        ''' BranchID.
        ''' </summary>
        Private branchIDField As String
        
        ''' <summary>
        ''' These nullable window fields are written as nil elements when Nothing, like the header's
        ''' fields.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Only update audit fields exist on branch rows; there are no entry fields.
        ''' </summary>
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The order runs from PromoNo at 0 to UpdateDate at 7. Renumbering shifts the element
        ''' sequence on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The smallest child row: a promotion number, a coupon group ID and update audit fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoCouponGroup
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Coupon group identifier, omitted from the XML when Nothing.
        ''' </summary>
        Private couponGroupIDField As String
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CouponGroupID() As String
            Get
                Return Me.couponGroupIDField
            End Get
            Set
                Me.couponGroupIDField = value
                Me.RaisePropertyChanged("CouponGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' UpdateDate is the only nil-able field in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A promotion-wide limit row. PromoLimit and PromoCount are plain Integers, so they cannot be
    ''' Nothing and default to 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoLimit
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Because the field is not nullable, an unset value serializes as
        ''' &lt;PromoLimit&gt;0&lt;/PromoLimit&gt;. A receiver cannot tell "no limit sent" from
        ''' zero.
        ''' </summary>
        Private promoLimitField As Integer
        
        ''' <summary>
        ''' The count is stored and sent as given. No code here compares it with PromoLimit or stops
        ''' it from going above it.
        ''' </summary>
        Private promoCountField As Integer
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' RefNo is declared after UpdateDate and carries Order 5, so it is the last element of
        ''' this record.
        ''' </summary>
        Private refNoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        ''' <summary>
        ''' If a document lacks this element, deserializing leaves the default 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoLimit() As Integer
            Get
                Return Me.promoLimitField
            End Get
            Set
                Me.promoLimitField = value
                Me.RaisePropertyChanged("PromoLimit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoCount() As Integer
            Get
                Return Me.promoCountField
            End Get
            Set
                Me.promoCountField = value
                Me.RaisePropertyChanged("PromoCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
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
        ''' RefNo is a string, so Nothing is omitted from the XML rather than written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A per-member limit row. It has the same shape as T_PromoLimit plus a MemberID, and its limit
    ''' and count are non-nullable Integers that default to 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoMemberLimit
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Member identifier. Duplicate MemberID rows in one array are neither detected nor merged
        ''' here.
        ''' </summary>
        Private memberIDField As String
        
        ''' <summary>
        ''' The same zero-versus-unset ambiguity as PromoLimit applies here.
        ''' </summary>
        Private promoMemberLimitField As Integer
        
        ''' <summary>
        ''' The usage count is sent as is, with no relation to PromoMemberLimit enforced.
        ''' </summary>
        Private promoMemberCountField As Integer
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private refNoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MemberID() As String
            Get
                Return Me.memberIDField
            End Get
            Set
                Me.memberIDField = value
                Me.RaisePropertyChanged("MemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoMemberLimit() As Integer
            Get
                Return Me.promoMemberLimitField
            End Get
            Set
                Me.promoMemberLimitField = value
                Me.RaisePropertyChanged("PromoMemberLimit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoMemberCount() As Integer
            Get
                Return Me.promoMemberCountField
            End Get
            Set
                Me.promoMemberCountField = value
                Me.RaisePropertyChanged("PromoMemberCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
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
        ''' Order 6 makes RefNo the final element, matching where RefNo sits in the other limit
        ''' rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A per-group-member limit row, parallel to T_PromoMemberLimit but keyed by a GroupMemberID
    ''' string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoGroupMemberLimit
        Inherits EntityObject
        
        Private promoNoField As String
        
        ''' <summary>
        ''' Independent of the header's GroupMemberID; the two values are never compared in this
        ''' code.
        ''' </summary>
        Private groupMemberIDField As String
        
        ''' <summary>
        ''' Defaults to 0 and is always written, for example
        ''' &lt;PromoGroupMemberLimit&gt;0&lt;/PromoGroupMemberLimit&gt; when never set.
        ''' </summary>
        Private promoGroupMemberLimitField As Integer
        
        ''' <summary>
        ''' Stored as given, with no check against the group limit.
        ''' </summary>
        Private promoGroupMemberCountField As Integer
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private refNoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                Me.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PromoGroupMemberLimit() As Integer
            Get
                Return Me.promoGroupMemberLimitField
            End Get
            Set
                Me.promoGroupMemberLimitField = value
                Me.RaisePropertyChanged("PromoGroupMemberLimit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoGroupMemberCount() As Integer
            Get
                Return Me.promoGroupMemberCountField
            End Get
            Set
                Me.promoGroupMemberCountField = value
                Me.RaisePropertyChanged("PromoGroupMemberCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A percentage-discount row for a single item. It carries its own effective window plus item,
    ''' unit, quantity and rate fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoDiscount
        Inherits EntityObject
        
        ''' <summary>
        ''' DetailNo is a non-nullable Integer and is first in the element order, ahead of PromoNo.
        ''' Rows never assigned a number all serialize with 0.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Item ID and name are both carried on the row. Nothing here checks that the name matches
        ''' the ID.
        ''' </summary>
        Private itemIDField As String
        
        Private itemNameField As String
        
        ''' <summary>
        ''' The backing field is uOMField, while the property and XML element are named UOM.
        ''' </summary>
        Private uOMField As String
        
        ''' <summary>
        ''' Quantity is a nullable Double. Nothing is written as nil, and fractional values pass
        ''' through unchanged.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' A nullable Double with no range check. For example, 150 or -5 is stored and serialized
        ''' exactly as given.
        ''' </summary>
        Private discountRateField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' DetailNo has Order 0, and the rest follow up to UpdateDate at 12.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property EffectiveDateFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateFromField
            End Get
            Set
                Me.effectiveDateFromField = value
                Me.RaisePropertyChanged("EffectiveDateFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EffectiveDateTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveDateToField
            End Get
            Set
                Me.effectiveDateToField = value
                Me.RaisePropertyChanged("EffectiveDateTo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EffectiveTimeFrom() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeFromField
            End Get
            Set
                Me.effectiveTimeFromField = value
                Me.RaisePropertyChanged("EffectiveTimeFrom")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property EffectiveTimeTo() As System.Nullable(Of Date)
            Get
                Return Me.effectiveTimeToField
            End Get
            Set
                Me.effectiveTimeToField = value
                Me.RaisePropertyChanged("EffectiveTimeTo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        ''' <summary>
        ''' With IsNullable:=true, a missing quantity is sent as &lt;Qty xsi:nil="true" /&gt; rather
        ''' than 0, unlike the Integer counts in the limit rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        ''' <summary>
        ''' The rate's meaning, whether a percent or a fraction, is not fixed here. Both the sender
        ''' and the receiver must agree on it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property DiscountRate() As System.Nullable(Of Double)
            Get
                Return Me.discountRateField
            End Get
            Set
                Me.discountRateField = value
                Me.RaisePropertyChanged("DiscountRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
End Namespace
