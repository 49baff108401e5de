' Defines the record shapes an XML web service exchanges for ServiceImEx. There are five entity
' classes (S_POS2PaymentMethod, S_POS2BOM, S_POS2Promo, S_POS2PromoDetail and T_BPPShiftPayment)
' and three wrappers (POSList, BPPShiftPayList and BPPShiftDetailList) that each carry one array
' of records. Every class is a property bag with no logic beyond storing a value and announcing
' the change: the entity classes pass each property name to an inherited RaisePropertyChanged, and
' the wrappers implement INotifyPropertyChanged themselves. XmlSerializer reads and writes each
' property as an element, in the sequence fixed by its Order value, and Nullable members marked
' IsNullable travel as nil elements when empty. No member validates, rounds or derives any value,
' so keeping related fields consistent is up to whoever fills them.
Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Partial Public Class S_POS2PaymentMethod
        Inherits Global.QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' Each private field backs exactly one public property below. Integer fields start at 0
        ''' and Nullable fields start at Nothing, which decides what XmlSerializer writes for a
        ''' property a caller never set: 0 for TransactionCount, a nil element for POSDate.
        ''' </summary>
        Private idField As Integer
        
        Private pOSNoField As String
        
        ''' <summary>
        ''' Nothing here stands for "no date". Because the property carries IsNullable, it travels
        ''' as a nil element instead of being dropped or turned into a default date.
        ''' </summary>
        Private pOSDateField As Global.System.Nullable(Of Date)
        
        Private paymentMethodField As String
        
        Private refNoField As String
        
        Private eDCIdField As String
        
        Private cardNoField As String
        
        Private cardTypeField As String
        
        Private verifyNoField As String
        
        ''' <summary>
        ''' Amount, ExtraChargeRate, ExtraChargeAmount and TotalAmount are four independent values.
        ''' Nothing in this class computes one from the others, so setting Amount to 100 and
        ''' ExtraChargeAmount to 2 leaves TotalAmount at whatever it held before, and a caller must
        ''' set it explicitly.
        ''' </summary>
        Private amountField As Global.System.Nullable(Of Double)
        
        Private extraChargeRateField As Global.System.Nullable(Of Double)
        
        Private extraChargeAmountField As Global.System.Nullable(Of Double)
        
        Private totalAmountField As Global.System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Plain Integer, not Nullable, so this record cannot express "unknown count". An instance
        ''' that never had it set carries 0, and that 0 is serialized like any real value.
        ''' </summary>
        Private transactionCountField As Integer
        
        Private exportedPOSNoField As String
        
        ''' <summary>
        ''' The Order values in this class run 0 through 16 across its seventeen properties and fix
        ''' the element sequence in the XML. XmlSerializer rejects a class where some serialized
        ''' members have an Order and others don't, so a new property needs one too, normally 17.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' The field is assigned before the notification, so a handler that reads ID back
                ' sees the new value. No equality check is made, so assigning the value it already
                ' holds still raises a change for "ID", and the same holds for every setter in
                ' these classes.
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        ''' <summary>
        ''' POSNo is not marked IsNullable, so a Nothing string is simply left out of the XML rather
        ''' than written as nil. An empty string is written as an empty POSNo element, which a
        ''' reader gets back as an empty string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        ''' With POSDate set to Nothing the writer emits a POSDate element with xsi:nil set to true,
        ''' and reading that element back restores Nothing rather than Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property POSDate() As Global.System.Nullable(Of Date)
            Get
                Return Me.pOSDateField
            End Get
            Set
                Me.pOSDateField = value
                Me.RaisePropertyChanged("POSDate")
            End Set
        End Property
        
        ''' <summary>
        ''' A free string with no check against a list of allowed values. Whatever text is assigned
        ''' is stored and sent as is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PaymentMethod() As String
            Get
                Return Me.paymentMethodField
            End Get
            Set
                Me.paymentMethodField = value
                Me.RaisePropertyChanged("PaymentMethod")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property EDCId() As String
            Get
                Return Me.eDCIdField
            End Get
            Set
                Me.eDCIdField = value
                Me.RaisePropertyChanged("EDCId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property CardNo() As String
            Get
                Return Me.cardNoField
            End Get
            Set
                Me.cardNoField = value
                Me.RaisePropertyChanged("CardNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property CardType() As String
            Get
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
                Me.RaisePropertyChanged("CardType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property VerifyNo() As String
            Get
                Return Me.verifyNoField
            End Get
            Set
                Me.verifyNoField = value
                Me.RaisePropertyChanged("VerifyNo")
            End Set
        End Property
        
        ''' <summary>
        ''' Amount 12.5 is written as an Amount element holding 12.5, while Nothing becomes a nil
        ''' element, so a receiver can tell "no amount" apart from an amount of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Amount() As Global.System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as given with no range check, and nothing here applies the rate to Amount.
        ''' Setting ExtraChargeRate to 2 leaves ExtraChargeAmount unchanged until a caller sets it
        ''' too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property ExtraChargeRate() As Global.System.Nullable(Of Double)
            Get
                Return Me.extraChargeRateField
            End Get
            Set
                Me.extraChargeRateField = value
                Me.RaisePropertyChanged("ExtraChargeRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property ExtraChargeAmount() As Global.System.Nullable(Of Double)
            Get
                Return Me.extraChargeAmountField
            End Get
            Set
                Me.extraChargeAmountField = value
                Me.RaisePropertyChanged("ExtraChargeAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TotalAmount() As Global.System.Nullable(Of Double)
            Get
                Return Me.totalAmountField
            End Get
            Set
                Me.totalAmountField = value
                Me.RaisePropertyChanged("TotalAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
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
        ''' Like POSDate, a Nothing value travels as a nil element because of IsNullable. Any time
        ''' zone handling is left to XmlSerializer's normal Date formatting.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property UploadDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' Being a plain Integer without IsNullable, this element is always present in the XML. A
        ''' count never assigned goes out as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property TransactionCount() As Integer
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
        
        ''' <summary>
        ''' Highest Order in this class, so ExportedPOSNo is the last element written for each
        ''' S_POS2PaymentMethod.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ExportedPOSNo() As String
            Get
                Return Me.exportedPOSNoField
            End Get
            Set
                Me.exportedPOSNoField = value
                Me.RaisePropertyChanged("ExportedPOSNo")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Partial Public Class S_POS2BOM
        Inherits Global.QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' Follows the same field pattern as S_POS2PaymentMethod: one field per property, with
        ''' Nothing as the start value of every Nullable and string field and 0 for ID and
        ''' TransactionCount.
        ''' </summary>
        Private idField As Integer
        
        Private pOSNoField As String
        
        Private pOSDateField As Global.System.Nullable(Of Date)
        
        Private itemIDField As String
        
        Private itemIDSourceField As String
        
        Private itemNameSourceField As String
        
        ''' <summary>
        ''' BaseQty and Qty are kept as separate Nullable values. No conversion or ratio between
        ''' them is computed here, and either can be sent as nil while the other holds a number.
        ''' </summary>
        Private baseQtyField As Global.System.Nullable(Of Double)
        
        Private qtyField As Global.System.Nullable(Of Double)
        
        Private uOMField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Global.System.Nullable(Of Date)
        
        Private transactionCountField As Integer
        
        Private exportedPOSNoField As String
        
        ''' <summary>
        ''' Unlike the quantities, this is a plain Double, so it cannot hold "no value". It starts
        ''' at 0 and is always written, and a receiver sees an unset value exactly as it sees a real
        ''' 0.
        ''' </summary>
        Private cOGSSourceField As Double
        
        ''' <summary>
        ''' Order runs 0 through 13 over the fourteen properties of S_POS2BOM, so a new serialized
        ''' member must take an Order too, usually 14.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property POSDate() As Global.System.Nullable(Of Date)
            Get
                Return Me.pOSDateField
            End Get
            Set
                Me.pOSDateField = value
                Me.RaisePropertyChanged("POSDate")
            End Set
        End Property
        
        ''' <summary>
        ''' ItemID and ItemIDSource are two distinct strings. Nothing here maps one to the other or
        ''' checks that they agree.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ItemIDSource() As String
            Get
                Return Me.itemIDSourceField
            End Get
            Set
                Me.itemIDSourceField = value
                Me.RaisePropertyChanged("ItemIDSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ItemNameSource() As String
            Get
                Return Me.itemNameSourceField
            End Get
            Set
                Me.itemNameSourceField = value
                Me.RaisePropertyChanged("ItemNameSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property BaseQty() As Global.System.Nullable(Of Double)
            Get
                Return Me.baseQtyField
            End Get
            Set
                Me.baseQtyField = value
                Me.RaisePropertyChanged("BaseQty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Qty() As Global.System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as free text with no link to BaseQty or Qty. Changing UOM does not rescale either
        ''' quantity.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property UploadDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property TransactionCount() As Integer
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property ExportedPOSNo() As String
            Get
                Return Me.exportedPOSNoField
            End Get
            Set
                Me.exportedPOSNoField = value
                Me.RaisePropertyChanged("ExportedPOSNo")
            End Set
        End Property
        
        ''' <summary>
        ''' Highest Order here, so COGSSource closes each S_POS2BOM element. Its setter raises a
        ''' change for "COGSSource" even when the new value equals the old one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property COGSSource() As Double
            Get
                Return Me.cOGSSourceField
            End Get
            Set
                Me.cOGSSourceField = value
                Me.RaisePropertyChanged("COGSSource")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Partial Public Class S_POS2Promo
        Inherits Global.QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' Same field pattern again, but this class has no ExportedPOSNo: S_POS2Promo ends with
        ''' TransactionCount.
        ''' </summary>
        Private idField As Integer
        
        Private pOSNoField As String
        
        Private pOSDateField As Global.System.Nullable(Of Date)
        
        Private promoNoField As String
        
        Private promoNameField As String
        
        Private promoTypeField As String
        
        ''' <summary>
        ''' Qty and Amount are both Nullable with IsNullable on their properties. A promotion row
        ''' can therefore carry a nil quantity with a set amount, or the reverse, and nothing here
        ''' requires either one.
        ''' </summary>
        Private qtyField As Global.System.Nullable(Of Double)
        
        Private amountField As Global.System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Global.System.Nullable(Of Date)
        
        Private transactionCountField As Integer
        
        ''' <summary>
        ''' Order runs 0 through 10 over the eleven properties of S_POS2Promo. A new serialized
        ''' member needs an Order of its own, normally 11.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property POSDate() As Global.System.Nullable(Of Date)
            Get
                Return Me.pOSDateField
            End Get
            Set
                Me.pOSDateField = value
                Me.RaisePropertyChanged("POSDate")
            End Set
        End Property
        
        ''' <summary>
        ''' PromoNo, PromoName and PromoType are independent strings. Nothing checks that a name
        ''' matches its number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PromoName() As String
            Get
                Return Me.promoNameField
            End Get
            Set
                Me.promoNameField = value
                Me.RaisePropertyChanged("PromoName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property PromoType() As String
            Get
                Return Me.promoTypeField
            End Get
            Set
                Me.promoTypeField = value
                Me.RaisePropertyChanged("PromoType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Qty() As Global.System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Amount() As Global.System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property UploadDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' Plain Integer, so it is always written, with 0 when never assigned, in contrast to the
        ''' Nullable TransactionCount of S_POS2PromoDetail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property TransactionCount() As Integer
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Partial Public Class S_POS2PromoDetail
        Inherits Global.QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' IDDetail is the plain Integer of this class: always present in the XML, 0 when not
        ''' assigned.
        ''' </summary>
        Private iDDetailField As Integer
        
        ''' <summary>
        ''' ID is Nullable here, unlike the plain Integer ID of the other entity classes. A row can
        ''' therefore go out with ID as a nil element, and copying it into an Integer needs a
        ''' HasValue check or GetValueOrDefault.
        ''' </summary>
        Private idField As Global.System.Nullable(Of Integer)
        
        Private pOSNoField As String
        
        Private promoNoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        Private qtyField As Global.System.Nullable(Of Double)
        
        ''' <summary>
        ''' DiscRate and Price are stored side by side. No discounted price is derived, so a Price
        ''' of 50 with a DiscRate of 10 still reads back as 50.
        ''' </summary>
        Private discRateField As Global.System.Nullable(Of Double)
        
        Private priceField As Global.System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nullable here while every other entity class uses a plain Integer TransactionCount.
        ''' Reading Value when it holds Nothing throws InvalidOperationException, so a copy into
        ''' those classes must handle the Nothing case first.
        ''' </summary>
        Private transactionCountField As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Order runs 0 through 12 over the thirteen properties of S_POS2PromoDetail, with IDDetail
        ''' first and ID second.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IDDetail() As Integer
            Get
                Return Me.iDDetailField
            End Get
            Set
                Me.iDDetailField = value
                Me.RaisePropertyChanged("IDDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' The IsNullable flag makes a Nothing ID travel as a nil element, so the receiver can tell
        ''' a missing ID apart from an ID of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property ID() As Global.System.Nullable(Of Integer)
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PromoNo() As String
            Get
                Return Me.promoNoField
            End Get
            Set
                Me.promoNoField = value
                Me.RaisePropertyChanged("PromoNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Qty() As Global.System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property DiscRate() As Global.System.Nullable(Of Double)
            Get
                Return Me.discRateField
            End Get
            Set
                Me.discRateField = value
                Me.RaisePropertyChanged("DiscRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Price() As Global.System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property UploadDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing is written as a nil TransactionCount element rather than as 0, which is how this
        ''' class differs on the wire from S_POS2Promo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TransactionCount() As Global.System.Nullable(Of Integer)
            Get
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper that carries an array of POSData in one XML element. It inherits only Object and
    ''' implements INotifyPropertyChanged itself instead of relying on a base class.
    ''' DebuggerStepThrough makes the debugger step over its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class POSList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts as Nothing; the list holds no records until a caller or XmlSerializer assigns an
        ''' array.
        ''' </summary>
        Private posField() As POSData
        
        ''' <summary>
        ''' Visual Basic backs this event with a hidden PropertyChangedEvent field, which
        ''' RaisePropertyChanged reads to reach the current subscribers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Written as a pos element wrapping one child element per array entry. A Nothing array
        ''' omits the wrapper entirely, while an empty array writes an empty pos element, so the two
        ''' cases stay distinct on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pos() As POSData()
            Get
                Return Me.posField
            End Get
            Set
                ' Only replacing the whole array raises a change. Writing to an element of the
                ' existing array, such as pos(0), goes through no setter and so notifies nobody.
                Me.posField = value
                Me.RaisePropertyChanged("pos")
            End Set
        End Property
        
        ''' <summary>
        ''' Shared by the setter to notify subscribers. Callers pass the property name as a string,
        ''' so a renamed property must have its literal updated too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means a handler removed on another thread
            ' between the check and the call cannot leave a Nothing to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing, so the call is skipped and raising a
            ' change with nobody listening neither throws nor does any work.
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender is this list, and the arguments carry exactly the name passed in, for
                ' example "pos", which binding code compares with its property names.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Same wrapper shape as POSList, but its one array holds T_BPPShiftPayment records under the
    ''' name bppPayment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class BPPShiftPayList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until assigned. Each entry is a T_BPPShiftPayment whose elements are written in
        ''' that class's own Order sequence.
        ''' </summary>
        Private bppPaymentField() As T_BPPShiftPayment
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Written as a bppPayment wrapper with one child per record. A Nothing array drops the
        ''' wrapper, and an empty array leaves an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property bppPayment() As T_BPPShiftPayment()
            Get
                Return Me.bppPaymentField
            End Get
            Set
                ' Assigning a new array raises a change for "bppPayment". Changes to the records
                ' inside it are announced only by those records' own setters.
                Me.bppPaymentField = value
                Me.RaisePropertyChanged("bppPayment")
            End Set
        End Property
        
        ''' <summary>
        ''' Same snapshot-then-invoke pattern as in POSList, so a handler removed from another
        ''' thread cannot cause a call through Nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Skips the call when nobody subscribed, so raising a change never throws for lack of
            ' listeners.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Partial Public Class T_BPPShiftPayment
        Inherits Global.QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' Holds one shift payment row keyed by plain ID, BranchID, ShiftDate and ShiftID fields.
        ''' Unlike S_POS2PaymentMethod it has no ExtraChargeRate, RefNo or TransactionCount.
        ''' </summary>
        Private idField As Integer
        
        Private branchIDField As String
        
        ''' <summary>
        ''' A plain Date, not Nullable, so it always carries a value. An instance never assigned
        ''' holds Date.MinValue and sends it as a normal date element.
        ''' </summary>
        Private shiftDateField As Date
        
        Private shiftIDField As String
        
        Private paymentMethodField As String
        
        Private eDCIdField As String
        
        ''' <summary>
        ''' Amount, ExtraChargeAmount and TotalAmount are set independently. Nothing adds the first
        ''' two into TotalAmount.
        ''' </summary>
        Private amountField As Global.System.Nullable(Of Double)
        
        Private extraChargeAmountField As Global.System.Nullable(Of Double)
        
        Private totalAmountField As Global.System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' The card fields sit after UploadDateTime, at Order 11 to 13. In S_POS2PaymentMethod they
        ''' come before the amounts, so the two classes lay out the same values in different element
        ''' sequences.
        ''' </summary>
        Private cardNoField As String
        
        Private cardTypeField As String
        
        Private verifyNoField As String
        
        ''' <summary>
        ''' Order runs 0 through 13 over the fourteen properties of T_BPPShiftPayment, and a new
        ''' serialized member needs one too, usually 14.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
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
        
        ''' <summary>
        ''' Not marked IsNullable and not Nullable, so ShiftDate can never be sent as nil. Every
        ''' record carries some date, even if only the default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ShiftDate() As Date
            Get
                Return Me.shiftDateField
            End Get
            Set
                Me.shiftDateField = value
                Me.RaisePropertyChanged("ShiftDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ShiftID() As String
            Get
                Return Me.shiftIDField
            End Get
            Set
                Me.shiftIDField = value
                Me.RaisePropertyChanged("ShiftID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PaymentMethod() As String
            Get
                Return Me.paymentMethodField
            End Get
            Set
                Me.paymentMethodField = value
                Me.RaisePropertyChanged("PaymentMethod")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property EDCId() As String
            Get
                Return Me.eDCIdField
            End Get
            Set
                Me.eDCIdField = value
                Me.RaisePropertyChanged("EDCId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Amount() As Global.System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property ExtraChargeAmount() As Global.System.Nullable(Of Double)
            Get
                Return Me.extraChargeAmountField
            End Get
            Set
                Me.extraChargeAmountField = value
                Me.RaisePropertyChanged("ExtraChargeAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TotalAmount() As Global.System.Nullable(Of Double)
            Get
                Return Me.totalAmountField
            End Get
            Set
                Me.totalAmountField = value
                Me.RaisePropertyChanged("TotalAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property UploadDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' Each card string is omitted from the XML when Nothing, since none of them is marked
        ''' IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property CardNo() As String
            Get
                Return Me.cardNoField
            End Get
            Set
                Me.cardNoField = value
                Me.RaisePropertyChanged("CardNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property CardType() As String
            Get
                Return Me.cardTypeField
            End Get
            Set
                Me.cardTypeField = value
                Me.RaisePropertyChanged("CardType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property VerifyNo() As String
            Get
                Return Me.verifyNoField
            End Get
            Set
                Me.verifyNoField = value
                Me.RaisePropertyChanged("VerifyNo")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Third wrapper of the same shape. Its single array holds T_BPPShiftDetail records under the
    ''' name bppDetail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class BPPShiftDetailList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until a caller or XmlSerializer assigns an array of T_BPPShiftDetail.
        ''' </summary>
        Private bppDetailField() As T_BPPShiftDetail
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Serialized as a bppDetail wrapper with one child element per record. Nothing omits the
        ''' wrapper, while an empty array keeps an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property bppDetail() As T_BPPShiftDetail()
            Get
                Return Me.bppDetailField
            End Get
            Set
                ' Only whole-array replacement notifies. Filling entries of an array already
                ' assigned raises no change on this list.
                Me.bppDetailField = value
                Me.RaisePropertyChanged("bppDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Raises PropertyChanged with the given name. Passing a name that matches no property
        ''' still raises the event, since nothing checks it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reading the hidden event field into a local gives a stable snapshot of subscribers
            ' for this one call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Invoked with this list as sender, so a handler shared between lists can tell
                ' which one changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
