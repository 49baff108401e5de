' Defines seven XML-serializable promotion records that derive from EntityObject and all follow
' one pattern: a private backing field for each value, and a public property whose setter stores
' the value and then calls RaisePropertyChanged with the property's own name. XmlElement Order
' numbers fix the sequence in which XmlSerializer writes each record's child elements and expects
' them on read. The XmlType attribute puts every type in the same XML namespace. All seven records
' carry DetailNo, PromoNo, a from/to date and time window, UpdateUser and UpdateDate; they differ
' only in whether they add an item, an item group, a quantity or an amount. No property validates
' or converts its input, so rules such as a from value lying before its to value are not checked
' here.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Holds one item row that has both a quantity and a discount amount, and is the only record
    ''' here with both. It has thirteen serialized elements numbered 0 to 12. Serializable allows
    ''' runtime binary serialization of the backing fields. DebuggerStepThrough makes the debugger
    ''' step over these accessors, and DesignerCategory("code") keeps designers from treating the
    ''' class as a visual component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoDiscountAmount
        Inherits EntityObject
        
        ''' <summary>
        ''' A plain Integer rather than a Nullable, so a new instance holds 0 and the element is
        ''' always written. If the element is missing on read, the value stays 0, so a DetailNo of 0
        ''' cannot be told apart from one that was never supplied.
        ''' </summary>
        Private detailNoField As Integer
        
        ''' <summary>
        ''' A String whose element has no IsNullable flag, so when it is Nothing the serializer
        ''' leaves the element out entirely instead of writing a nil marker.
        ''' </summary>
        Private promoNoField As String
        
        ''' <summary>
        ''' Nullable so that an open bound can be carried. The IsNullable flag on its property
        ''' writes Nothing as an element marked xsi:nil instead of dropping it.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Typed as a full Date, so the serializer writes both the date and the time parts. Code
        ''' that compares only the time of day has to ignore the date part itself, because nothing
        ''' here strips it.
        ''' </summary>
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A String with no IsNullable flag, like PromoNo, so when it is Nothing no ItemID element
        ''' appears in the output.
        ''' </summary>
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' A Double, so quantities are binary floating point: 0.1 + 0.2 gives 0.30000000000000004.
        ''' Comparisons on summed quantities therefore need a tolerance rather than exact equality.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' A Nullable Double, so Nothing (no amount supplied) stays distinct from an amount of 0.
        ''' Nothing is written as a nil element, while 0 is written as a value.
        ''' </summary>
        Private discountAmountField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Together with updateDateField this forms the audit pair. No code in this class fills
        ''' either field, so each holds only what a caller or the deserializer assigns.
        ''' </summary>
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order 0 makes this the first child element. XmlSerializer rejects a type in which only
        ''' some serialized members carry an Order, so any property added to this class needs an
        ''' Order too. Renumbering changes the element sequence that is written and expected on
        ''' read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' The value is stored before the notification, so a listener that reads DetailNo
                ' inside its handler already sees the new value.
                Me.detailNoField = value
                ' Fires on every assignment, including one that repeats the current value.
                ' XmlSerializer also sets values through this setter, so each element read raises
                ' one notification. The literal must match the property name exactly, so renaming
                ' the property without changing this string breaks listeners that filter by name.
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
        
        ''' <summary>
        ''' With IsNullable the value round-trips as Nothing: it is written as an element with
        ''' xsi:nil, and such an element read back yields Nothing rather than a default date.
        ''' </summary>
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
        
        ''' <summary>
        ''' Order 4 places the time bounds after both date bounds rather than next to them, so the
        ''' element sequence is date-from, date-to, time-from, time-to.
        ''' </summary>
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
        
        ''' <summary>
        ''' Order 6 is the first element after the window. Because IsNullable is not set, a Nothing
        ''' ItemID produces no element, and when none is found on read the property stays Nothing.
        ''' </summary>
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
        ''' Order 9 follows UOM. A nil Qty element reads back as Nothing, whereas a missing DetailNo
        ''' reads back as 0, so callers handle absence differently for the two.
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
        ''' Order 10 places the discount after the quantity. This is the only property that shifts
        ''' the audit elements of this type one position later than in the plain item records.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property DiscountAmount() As System.Nullable(Of Double)
            Get
                Return Me.discountAmountField
            End Get
            Set
                Me.discountAmountField = value
                Me.RaisePropertyChanged("DiscountAmount")
            End Set
        End Property
        
        ''' <summary>
        ''' Numbered 11 here, 7 in T_PromoBundling and 10 in the item and item-group records, so the
        ''' position of the audit elements differs by type. Code that reads raw XML by position must
        ''' not assume one layout.
        ''' </summary>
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
        
        ''' <summary>
        ''' Order 12 makes this the last element of the record. Nothing is written as nil, so an
        ''' unset update time is visible in the output rather than silently omitted.
        ''' </summary>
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
    
    ''' <summary>
    ''' Holds a promotion-level amount with no item, item group or quantity: key, window, one
    ''' nullable Amount and the audit pair, nine elements numbered 0 to 8. It shares PromoNo and
    ''' DetailNo with the item-level records, but no code here links them, so any matching by
    ''' PromoNo is up to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoBundling
        Inherits EntityObject
        
        ''' <summary>
        ''' As in the other records, this is a non-nullable Integer, so an unset DetailNo serializes
        ''' as 0.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The single nullable amount for the whole record. Unlike DiscountAmount it sits at Order
        ''' 6, directly after the time window, because no item elements come before it.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order 0 again; every record here starts with DetailNo followed by PromoNo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                ' Raised after the store on every set, whether the value changed or not, exactly
                ' as in the other records.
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
        
        ''' <summary>
        ''' With IsNullable, Nothing is written as xsi:nil. On read a nil element restores Nothing,
        ''' while a missing element leaves whatever value the instance already held.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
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
        ''' Order 7 follows Amount directly, so this record's audit elements come three positions
        ''' earlier than in T_PromoDiscountAmount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' The last setter in this record. Because setting a property always notifies,
                ' filling all nine properties raises nine notifications.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same twelve elements, with the same names, types and order (0 to 11), as
    ''' T_PromoItemBuy and T_PromoItemGet: key, window, ItemID, ItemName, UOM, Qty and the audit
    ''' pair, with no amount. The three are separate types with no shared member, so converting one
    ''' to another means setting each property in turn, and each assignment raises its own
    ''' notification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoBundlingDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' Non-nullable, so 0 both when unset and when the element is missing on read.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Nullable so that a quantity that was not given is distinct from zero. It is serialized
        ''' as nil when Nothing.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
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
        
        ''' <summary>
        ''' Order 6 places the item identity directly after the window, at the same position it
        ''' holds in T_PromoDiscountAmount.
        ''' </summary>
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
        ''' Order 9, after UOM. Without an amount element, Qty is the last business value before the
        ''' audit pair.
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
        ''' Order 10 here, one lower than in T_PromoDiscountAmount, because this type has no amount
        ''' element between Qty and the audit pair.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' The name passed must stay "UpdateDate" for listeners to match it. The value is
                ' stored first, so they read the new date.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Item row with a quantity, laid out member for member like T_PromoBundlingDetail and
    ''' T_PromoItemGet. A layout change made in only one of the three makes their XML diverge.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoItemBuy
        Inherits EntityObject
        
        ''' <summary>
        ''' Same rule as in the other records: an Integer defaulting to 0, always serialized.
        ''' </summary>
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' A Nullable Double. The floating-point caveat applies, and Nothing is written as nil
        ''' rather than omitted.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' Stored before notifying, so a handler that reads DetailNo during the
                ' notification gets the new number.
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
        
        ''' <summary>
        ''' A String with no IsNullable flag, so Nothing leaves the element out. Order 6 matches the
        ''' item position used in the other item records.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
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
    ''' Another item row with the same twelve elements in the same order as T_PromoItemBuy. Only the
    ''' type name tells the two apart in serialized output.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoItemGet
        Inherits EntityObject
        
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Nullable quantity. Nothing stays distinct from 0 and round-trips as a nil element.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' Stored before the notification for the same reason as in the other setters:
                ' listeners read the updated value.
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
        
        ''' <summary>
        ''' Order 6, directly after the time window, matching the item records above.
        ''' </summary>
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
        ''' Order 10, after Qty, as in the other amount-free item records.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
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
    ''' Like T_PromoItemBuy, but identified by ItemGroupID and ItemGroupName in place of ItemID and
    ''' ItemName, at the same positions 6 and 7. The element names, not their order, therefore
    ''' distinguish a group row from an item row.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoItemGroupBuy
        Inherits EntityObject
        
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A String with no IsNullable flag, so a Nothing group ID is omitted from the XML rather
        ''' than written as nil.
        ''' </summary>
        Private itemGroupIDField As String
        
        Private itemGroupNameField As String
        
        Private uOMField As String
        
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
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
        
        ''' <summary>
        ''' Order 6 takes the slot that ItemID holds in the item records, so code that maps rows by
        ''' element position treats the two alike even though the names differ.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemGroupID() As String
            Get
                Return Me.itemGroupIDField
            End Get
            Set
                Me.itemGroupIDField = value
                ' The literal matches this property's name, which differs from the "ItemID" raised
                ' by the item records; a listener written for item rows will not fire here.
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemGroupName() As String
            Get
                Return Me.itemGroupNameField
            End Get
            Set
                Me.itemGroupNameField = value
                Me.RaisePropertyChanged("ItemGroupName")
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
        ''' Nullable quantity at Order 9, after UOM, as in the item records.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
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
    ''' Identical in fields, types and element order to T_PromoItemGroupBuy. Only the type name
    ''' differs, so any change to one group layout must be repeated in the other to keep them
    ''' matching.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoItemGroupGet
        Inherits EntityObject
        
        Private detailNoField As Integer
        
        Private promoNoField As String
        
        Private effectiveDateFromField As System.Nullable(Of Date)
        
        Private effectiveDateToField As System.Nullable(Of Date)
        
        Private effectiveTimeFromField As System.Nullable(Of Date)
        
        Private effectiveTimeToField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A String without IsNullable, so when it is Nothing no element is written and the value
        ''' stays Nothing on read.
        ''' </summary>
        Private itemGroupIDField As String
        
        Private itemGroupNameField As String
        
        Private uOMField As String
        
        Private qtyField As System.Nullable(Of Double)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                Me.detailNoField = value
                ' Fires whether or not the value changed, and once per element during
                ' deserialization.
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
        
        ''' <summary>
        ''' Order 6, the same slot as in T_PromoItemGroupBuy. The group identity is always written
        ''' before its name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ItemGroupID() As String
            Get
                Return Me.itemGroupIDField
            End Get
            Set
                Me.itemGroupIDField = value
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ItemGroupName() As String
            Get
                Return Me.itemGroupNameField
            End Get
            Set
                Me.itemGroupNameField = value
                Me.RaisePropertyChanged("ItemGroupName")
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
        ''' Order 9. Nothing is written as xsi:nil and read back as Nothing, not as 0.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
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
        ''' Order 11 is the final element. The nullable type lets an unset update time round-trip as
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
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
