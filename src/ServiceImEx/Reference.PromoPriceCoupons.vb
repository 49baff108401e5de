' Defines the XML-serializable records and list wrappers exchanged with the web service. There are
' four promo detail classes that each carry PromoNo, DetailNo and ItemID, plus a coupon record and
' a coupon-group record. Three list wrappers each hold only an array of one record type. The
' record classes get change notification through EntityObject's RaisePropertyChanged, while each
' list class declares its own PropertyChanged event and raiser. Every setter stores the incoming
' value and then announces the property by name, and XmlSerializer writes and reads the elements
' in the sequence the Order values set.
Namespace ServiceImEx

    ''' <summary>
    ''' Holds one item's promo window as four separate nullable bounds (date from/to, time from/to),
    ''' with item identity and audit fields. It has no Qty or Price; T_PromoMultiLevelPriceDet
    ''' repeats PromoNo, DetailNo and ItemID and adds those two. XmlSerializer uses the public
    ''' properties, while the Serializable attribute makes binary formatters capture the private
    ''' fields instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoMultiLevelPrice
        Inherits QuadeTo.ServiceImEx.EntityObject

        ''' <summary>
        ''' Not nullable, so XmlSerializer always writes a DetailNo element. An unset instance sends
        ''' 0, and reading input that lacks the element also leaves 0.
        ''' </summary>
        Private detailNoField As Integer

        Private promoNoField As String

        ''' <summary>
        ''' Nullable bounds can be Nothing, and nothing in this class checks that EffectiveDateFrom
        ''' precedes EffectiveDateTo.
        ''' </summary>
        Private effectiveDateFromField As System.Nullable(Of Date)

        Private effectiveDateToField As System.Nullable(Of Date)

        ''' <summary>
        ''' Held as a full Date, so a value carries a date part as well as a time. Comparing two of
        ''' these values compares the dates too unless TimeOfDay is taken first.
        ''' </summary>
        Private effectiveTimeFromField As System.Nullable(Of Date)

        Private effectiveTimeToField As System.Nullable(Of Date)

        Private itemIDField As String

        Private itemNameField As String

        Private uOMField As String

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Once any member of a type uses Order, XmlSerializer requires an Order on every
        ''' serialized member of that type. A property added without one makes building the
        ''' serializer throw, and the numbers set the element sequence the service expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DetailNo() As Integer
            Get
                Return Me.detailNoField
            End Get
            Set
                ' The field is assigned before the notification, so a PropertyChanged handler that
                ' reads DetailNo back gets the new value.
                Me.detailNoField = value
                ' No comparison with the old value comes first, so assigning the same number again
                ' still notifies.
                Me.RaisePropertyChanged("DetailNo")
            End Set
        End Property

        ''' <summary>
        ''' A plain string element without IsNullable: a Nothing value is left out of the XML
        ''' entirely, and reading input without the element leaves Nothing.
        ''' </summary>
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
        ''' IsNullable:=true makes a Nothing value go out as an empty element marked xsi:nil instead
        ''' of being dropped, so the receiver can tell an explicit null from an absent member.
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

        ''' <summary>
        ''' The upper date bound, with the same nil handling as EffectiveDateFrom; unsetting it
        ''' sends an explicit nil element.
        ''' </summary>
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
        ''' The start of the daily time window. It keeps the full Date value the caller assigns,
        ''' including whatever date part comes with it.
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

        ''' <summary>
        ''' The end of the daily time window, serialized like EffectiveTimeFrom with the same nil
        ''' marking when it is Nothing.
        ''' </summary>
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
        ''' The element names come from the property names exactly as spelled, so renaming a
        ''' property changes the XML and breaks matching with the other side.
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

        ''' <summary>
        ''' ItemName travels alongside ItemID, and this class does not check that the two agree.
        ''' </summary>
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

        ''' <summary>
        ''' Written as an element named UOM in exactly this casing; XML element matching is
        ''' case-sensitive, so "Uom" would not bind on reading.
        ''' </summary>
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
        ''' Audit fields come last in the sequence; UpdateUser is a string, so Nothing is omitted
        ''' rather than sent as nil.
        ''' </summary>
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
        ''' Order 10 is the highest in this class. A new member placed after it needs Order 11 to
        ''' keep the sequence unique.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                ' Stores the value before notifying, the same pattern every setter in this class
                ' follows.
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a quantity with a price under a PromoNo, DetailNo and ItemID, without the date and
    ''' time window or the item name and UOM. The Order values restart at 0 here because each class
    ''' has its own element sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoMultiLevelPriceDet
        Inherits QuadeTo.ServiceImEx.EntityObject

        ''' <summary>
        ''' As in the other records, an unset DetailNo serializes as 0 because Integer cannot be
        ''' Nothing.
        ''' </summary>
        Private detailNoField As Integer

        Private promoNoField As String

        Private itemIDField As String

        ''' <summary>
        ''' Nullable Double, so a missing quantity differs from 0: Nothing goes out as an xsi:nil
        ''' element, while 0 goes out as a real number.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)

        ''' <summary>
        ''' Binary floating point, so a decimal price such as 0.1 is held as the nearest double
        ''' rather than exactly.
        ''' </summary>
        Private priceField As System.Nullable(Of Double)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Order 0 again; the sequence is per type, so it does not clash with
        ''' T_PromoMultiLevelPrice.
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

        ''' <summary>
        ''' In this class ItemID follows PromoNo directly at Order 2, while in the windowed classes
        ''' it sits at Order 6 after the four bounds.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' IsNullable:=true keeps a Nothing quantity visible as a nil element instead of the
        ''' element disappearing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                ' Assigning Nothing here is allowed and still raises the notification for Qty.
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property

        ''' <summary>
        ''' Price sits at Order 4, directly after Qty, so the two travel as adjacent elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property

        ''' <summary>
        ''' UpdateUser follows Price at Order 5 because this class has no window, name or UOM
        ''' members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' Order 6 closes this class's sequence; UpdateDate is nil-marked when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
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
    ''' Has the same window, item and audit members as T_PromoMultiLevelPrice with a nullable Qty
    ''' inserted at Order 9. That insertion pushes UpdateUser and UpdateDate to 10 and 11.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoPurchase
        Inherits QuadeTo.ServiceImEx.EntityObject

        ''' <summary>
        ''' Integer key element; 0 when unset, as in the sibling classes.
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
        ''' The only field this class has beyond T_PromoMultiLevelPrice; it has no price.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Orders 0 to 8 here match T_PromoMultiLevelPrice member for member.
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

        ''' <summary>
        ''' Date lower bound; Nothing becomes an explicit nil element.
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
        ''' Like the other time bounds, this keeps a full Date, so its date part is sent as well.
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

        ''' <summary>
        ''' Paired with EffectiveTimeFrom; this class does not check their relative order.
        ''' </summary>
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
        ''' ItemID at Order 6, after the window bounds, as in T_PromoMultiLevelPrice.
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

        ''' <summary>
        ''' UOM string; a Nothing value is omitted from the XML.
        ''' </summary>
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
        ''' Qty at Order 9 sits between UOM and the audit fields, which is where this class's
        ''' sequence departs from T_PromoMultiLevelPrice.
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
        ''' Order 10 here, one higher than in T_PromoMultiLevelPrice because Qty took 9.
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

        ''' <summary>
        ''' Order 11 is the last position in this class.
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

    ''' <summary>
    ''' Extends the T_PromoPurchase member set with a nullable Price after Qty. Price takes Order
    ''' 10, which shifts UpdateUser to 11 and UpdateDate to 12.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PromoPurchaseSpecPrice
        Inherits QuadeTo.ServiceImEx.EntityObject

        ''' <summary>
        ''' Integer key; 0 when unset.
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
        ''' Nullable quantity; Nothing and 0 are distinct on the wire.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)

        ''' <summary>
        ''' Together with Qty this is the only pair of numeric fields among the windowed classes; it
        ''' is a nullable double like the Det class's Price.
        ''' </summary>
        Private priceField As System.Nullable(Of Double)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Orders 0 to 9 line up with T_PromoPurchase; only Price and the audit fields differ.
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

        ''' <summary>
        ''' Lower date bound, nil-marked when Nothing.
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
        ''' A full Date value despite the time-only role its name suggests.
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
        ''' ItemID at Order 6, matching the other windowed classes.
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
        ''' Qty at Order 9, the same position as in T_PromoPurchase.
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
        ''' Price at Order 10 follows Qty, so a receiver reading in sequence sees quantity before
        ''' price.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property

        ''' <summary>
        ''' Order 11, pushed up one from T_PromoPurchase by Price.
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
        ''' Order 12 ends the sequence; a member added after it needs 13.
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
    ''' Inherits Object rather than EntityObject, so it declares its own PropertyChanged event and
    ''' raiser. Its only member is the array of PromoData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PromoList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The array reference is the whole state of this wrapper.
        ''' </summary>
        Private promoField() As PromoData

        ''' <summary>
        ''' XmlArray wraps the items in a container element named promo, taken from the lowercase
        ''' property name, so renaming the property changes that element. A Nothing array leaves the
        ''' container out.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property promo() As PromoData()
            Get
                Return Me.promoField
            End Get
            Set
                ' Only replacing the array reference reaches this setter. Changing an element of
                ' the current array, or an item inside it, raises nothing for this list.
                Me.promoField = value
                Me.RaisePropertyChanged("promo")
            End Set
        End Property

        ''' <summary>
        ''' Declared here because Object supplies no notification, which satisfies
        ''' INotifyPropertyChanged for binding code.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so a derived class can announce its own properties through the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so raising with no subscribers
            ' is harmless; the sender is always this instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Same shape as PromoList, wrapping an array of M_Coupon instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CouponList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The only state; it is Nothing until the setter or the deserializer assigns an array.
        ''' </summary>
        Private couponField() As M_Coupon

        ''' <summary>
        ''' Serialized as a container element named coupon; a Nothing array omits the container.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property coupon() As M_Coupon()
            Get
                Return Me.couponField
            End Get
            Set
                ' Replaces the array reference; editing entries in place does not notify.
                Me.couponField = value
                Me.RaisePropertyChanged("coupon")
            End Set
        End Property

        ''' <summary>
        ''' This class's own event, separate from the one M_Coupon inherits.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Callable by derived classes; the name passed in is sent to handlers as given.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' One coupon with its group, validity dates, a POS reference, a branch and both entry and
    ''' update audit pairs. CreateDate and ExpireDate are the only non-nullable dates here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_Coupon
        Inherits QuadeTo.ServiceImEx.EntityObject

        ''' <summary>
        ''' String key; Nothing is omitted from the XML rather than sent as nil.
        ''' </summary>
        Private couponNoField As String

        ''' <summary>
        ''' Holds a group id as a string. M_CouponGroup has a CouponGroupID of the same type, but
        ''' this class does not check that the two match.
        ''' </summary>
        Private couponGroupIDField As String

        ''' <summary>
        ''' Non-nullable Date, so it is always serialized; an unset instance sends Date.MinValue.
        ''' </summary>
        Private createDateField As Date

        ''' <summary>
        ''' Also always serialized, with Date.MinValue when unset; nothing here requires it to fall
        ''' after CreateDate.
        ''' </summary>
        Private expireDateField As Date

        ''' <summary>
        ''' POSNo and POSDate are independent: either may be set without the other.
        ''' </summary>
        Private pOSNoField As String

        ''' <summary>
        ''' Nullable, so an unused coupon can carry Nothing, which goes out as a nil element.
        ''' </summary>
        Private pOSDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' String without IsNullable, omitted when Nothing.
        ''' </summary>
        Private branchIdField As String

        Private entryUserField As String

        ''' <summary>
        ''' Entry audit date, nullable and nil-marked; the promo classes carry only update audit
        ''' fields.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Order 0 puts CouponNo first in the coupon element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CouponNo() As String
            Get
                Return Me.couponNoField
            End Get
            Set
                Me.couponNoField = value
                Me.RaisePropertyChanged("CouponNo")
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

        ''' <summary>
        ''' With no IsNullable and a non-nullable type, the serializer cannot express "no date" for
        ''' this member.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                ' Assigns the new date and then notifies, like every setter in this class.
                Me.createDateField = value
                Me.RaisePropertyChanged("CreateDate")
            End Set
        End Property

        ''' <summary>
        ''' The same always-written rule as CreateDate applies, with Date.MinValue when unset.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ExpireDate() As Date
            Get
                Return Me.expireDateField
            End Get
            Set
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable:=true sends Nothing as an explicit nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property POSDate() As System.Nullable(Of Date)
            Get
                Return Me.pOSDateField
            End Get
            Set
                Me.pOSDateField = value
                Me.RaisePropertyChanged("POSDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property

        ''' <summary>
        ''' Entry audit user; Nothing is omitted.
        ''' </summary>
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
        ''' Order 10 ends the coupon's sequence.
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
    End Class

    ''' <summary>
    ''' Wraps an array of M_CouponGroup with its own change event, in the same way as PromoList and
    ''' CouponList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CouponGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing until assigned; the array is this list's only state.
        ''' </summary>
        Private couponGroupField() As M_CouponGroup

        ''' <summary>
        ''' The container element is named couponGroup after the property, in that casing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property couponGroup() As M_CouponGroup()
            Get
                Return Me.couponGroupField
            End Get
            Set
                ' Only reference replacement reaches this setter and raises the notification.
                Me.couponGroupField = value
                Me.RaisePropertyChanged("couponGroup")
            End Set
        End Property

        ''' <summary>
        ''' Own event, as in the other wrapper classes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Safe to call with no handlers attached, since RaiseEvent skips an empty invocation list.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' A coupon group with a name, entry and update audit pairs, and a nullable Multiple value
    ''' placed last in the sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_CouponGroup
        Inherits QuadeTo.ServiceImEx.EntityObject

        ''' <summary>
        ''' The group's string id element; Nothing is omitted.
        ''' </summary>
        Private couponGroupIDField As String

        ''' <summary>
        ''' String name; a Nothing value is left out of the XML.
        ''' </summary>
        Private couponGroupNameField As String

        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Nullable Short, so it ranges from -32768 to 32767. An incoming value outside that range
        ''' fails to deserialize, while Nothing goes out as nil.
        ''' </summary>
        Private multipleField As System.Nullable(Of Short)

        ''' <summary>
        ''' Order 0 puts the id first in the group element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CouponGroupID() As String
            Get
                Return Me.couponGroupIDField
            End Get
            Set
                Me.couponGroupIDField = value
                Me.RaisePropertyChanged("CouponGroupID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CouponGroupName() As String
            Get
                Return Me.couponGroupNameField
            End Get
            Set
                Me.couponGroupNameField = value
                Me.RaisePropertyChanged("CouponGroupName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' Entry date, nil-marked when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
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
        ''' Order 6 follows the audit fields, so Multiple is the last element written for a group.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Multiple() As System.Nullable(Of Short)
            Get
                Return Me.multipleField
            End Get
            Set
                ' Accepts Nothing as well as any Short; no range beyond the type's own is enforced
                ' here.
                Me.multipleField = value
                Me.RaisePropertyChanged("Multiple")
            End Set
        End Property
    End Class

End Namespace
