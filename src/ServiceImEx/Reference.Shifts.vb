' Declares XML-serializable record types for shift headers and shift detail lines, plus three
' wrapper classes that each hold one array of records, all placed in one XML namespace through
' XmlTypeAttribute. Each record class keeps one private backing field per public property, and
' every setter stores the value and then raises a change notification carrying the property name,
' so bound listeners refresh after edits or deserialization. The record classes inherit from
' EntityObject and call RaisePropertyChanged on themselves, while the list wrappers derive from
' Object and declare the PropertyChanged event and its raiser directly. XmlElementAttribute Order
' values fix the element sequence XmlSerializer writes and expects, so moving members in source
' leaves the wire format alone but changing an Order alters it.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics

Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_BPPShiftDetail
        Inherits QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' Backing store for BranchID, Nothing until set; the attribute on BranchID does not set
        ''' IsNullable, so a Nothing value leaves the element out of the XML entirely. Because every
        ''' serialized member here carries an Order, any new public property must get one too, or
        ''' XmlSerializer throws InvalidOperationException when built for this type.
        ''' </summary>
        Private branchIDField As String
        
        ''' <summary>
        ''' ShiftDate is a plain Date rather than Nullable, so it is always written; an instance
        ''' whose ShiftDate was never assigned serializes Date.MinValue instead of omitting the
        ''' element.
        ''' </summary>
        Private shiftDateField As Date
        
        Private shiftIDField As String
        
        ''' <summary>
        ''' Fourth element, after the BranchID, ShiftDate and ShiftID trio that T_BPPShift also
        ''' starts with; this class stores it without interpreting it.
        ''' </summary>
        Private bPPProductField As String
        
        ''' <summary>
        ''' Nullable totals can hold Nothing, which IsNullable:=true writes as an element marked
        ''' xsi:nil instead of dropping it, so a missing total and a zero total stay distinct on the
        ''' wire.
        ''' </summary>
        Private totalQtyField As System.Nullable(Of Double)
        
        Private totalAmountField As System.Nullable(Of Double)
        
        Private totalTaxAmountField As System.Nullable(Of Double)
        
        Private totalDiscountField As System.Nullable(Of Double)
        
        Private totalDetailField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Stored as given; nothing in this class checks it against the totals above.
        ''' </summary>
        Private detailTransactionCountField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Plain string without IsNullable, so Nothing drops the GRNo element from the output.
        ''' </summary>
        Private gRNoField As String
        
        Private exportedFileNoField As String
        
        ''' <summary>
        ''' Unlike ShiftDate this timestamp is Nullable, so it may be Nothing and then serializes as
        ''' a nil element.
        ''' </summary>
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchID() As String
            Get
                ' Returns the stored reference directly; no default is substituted for Nothing.
                Return Me.branchIDField
            End Get
            Set
                ' Assignment precedes the notification so a handler that reads BranchID inside the
                ' change event already sees the new value.
                Me.branchIDField = value
                ' The name is a literal string, so renaming the property without updating this
                ' text would notify under the old name and bound listeners would miss the change.
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ShiftDate() As Date
            Get
                Return Me.shiftDateField
            End Get
            Set
                ' No comparison with the previous value is made, so assigning the same date again
                ' still raises a notification.
                Me.shiftDateField = value
                Me.RaisePropertyChanged("ShiftDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ShiftID() As String
            Get
                ' ShiftID is element 2, after BranchID and ShiftDate, the same position it holds
                ' in T_BPPShift and T_Shift.
                Return Me.shiftIDField
            End Get
            Set
                Me.shiftIDField = value
                Me.RaisePropertyChanged("ShiftID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BPPProduct() As String
            Get
                ' Returned unchanged; no trimming or case handling is applied on either get or
                ' set.
                Return Me.bPPProductField
            End Get
            Set
                Me.bPPProductField = value
                Me.RaisePropertyChanged("BPPProduct")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property TotalQty() As System.Nullable(Of Double)
            Get
                ' Returns Nothing when no quantity was supplied, so callers must check HasValue
                ' before reading Value or an InvalidOperationException follows.
                Return Me.totalQtyField
            End Get
            Set
                ' A plain Double assigned here widens implicitly to Nullable(Of Double), which
                ' Option Strict On allows because no information is lost.
                Me.totalQtyField = value
                Me.RaisePropertyChanged("TotalQty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property TotalAmount() As System.Nullable(Of Double)
            Get
                ' Amounts are held as Double, so sums built from them by callers are subject to
                ' binary floating-point rounding.
                Return Me.totalAmountField
            End Get
            Set
                Me.totalAmountField = value
                Me.RaisePropertyChanged("TotalAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property TotalTaxAmount() As System.Nullable(Of Double)
            Get
                ' T_BPPShift and T_Shift also have a TotalTaxAmount, but there it is element 9
                ' while here it is element 6, so the orders cannot be copied between types.
                Return Me.totalTaxAmountField
            End Get
            Set
                Me.totalTaxAmountField = value
                Me.RaisePropertyChanged("TotalTaxAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property TotalDiscount() As System.Nullable(Of Double)
            Get
                ' Stored independently; this class never derives the discount from the other
                ' totals.
                Return Me.totalDiscountField
            End Get
            Set
                Me.totalDiscountField = value
                Me.RaisePropertyChanged("TotalDiscount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TotalDetail() As System.Nullable(Of Double)
            Get
                ' Like every total here, Nothing serializes as a nil element because of
                ' IsNullable:=true.
                Return Me.totalDetailField
            End Get
            Set
                Me.totalDetailField = value
                Me.RaisePropertyChanged("TotalDetail")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property DetailTransactionCount() As System.Nullable(Of Integer)
            Get
                ' Arithmetic mixing this Nullable(Of Integer) with another Nullable yields Nothing
                ' whenever either side is Nothing, e.g. Nothing + 3 gives Nothing, not 3.
                Return Me.detailTransactionCountField
            End Get
            Set
                Me.detailTransactionCountField = value
                Me.RaisePropertyChanged("DetailTransactionCount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property GRNo() As String
            Get
                ' Element 10, written only when non-Nothing since its attribute lacks IsNullable.
                Return Me.gRNoField
            End Get
            Set
                Me.gRNoField = value
                Me.RaisePropertyChanged("GRNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ExportedFileNo() As String
            Get
                ' ExportedFileNo is element 11 here, 17 in T_BPPShift and 16 in T_Shift, so the
                ' same name sits at a different position in each record type.
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                ' Last element of this type at Order 12; new members would need Order 13 or higher
                ' to keep existing XML readable in sequence.
                Return Me.uploadDateTimeField
            End Get
            Set
                ' Setting Nothing is accepted and still raises the notification.
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BPPShiftList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts as Nothing; until assigned, the XmlArray-marked property is omitted from the XML,
        ''' while an assigned empty array writes an empty wrapper element.
        ''' </summary>
        Private bPPShiftField() As T_BPPShift
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property BPPShift() As T_BPPShift()
            Get
                ' Hands back the same array instance, so writing to its elements changes this
                ' list's contents without raising PropertyChanged; only assigning a whole new
                ' array notifies.
                Return Me.bPPShiftField
            End Get
            Set
                ' Keeps the caller's array reference rather than copying it, so later changes the
                ' caller makes to that array show through here.
                Me.bPPShiftField = value
                ' Each T_BPPShift inside the array is written as an item element named after its
                ' type within the BPPShift wrapper element.
                Me.RaisePropertyChanged("BPPShift")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared here because this class derives directly from Object, unlike the record classes
        ''' that inherit from EntityObject.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class or a subclass can raise the event; each call allocates a
        ''' fresh PropertyChangedEventArgs carrying the given name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed;
            ' handlers run synchronously on the calling thread before the setter returns.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_BPPShift
        Inherits QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' Starts with the same BranchID, ShiftDate and ShiftID elements at Orders 0 to 2 as
        ''' T_BPPShiftDetail; DebuggerStepThrough on the class makes the debugger step over these
        ''' accessors.
        ''' </summary>
        Private branchIDField As String
        
        Private shiftDateField As Date
        
        Private shiftIDField As String
        
        ''' <summary>
        ''' ShiftTimeIn and ShiftTimeOut are separate Nullable dates; nothing here requires time out
        ''' to follow time in.
        ''' </summary>
        Private shiftTimeInField As System.Nullable(Of Date)
        
        Private shiftTimeOutField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Plain string, so Nothing omits the ClosingBy element while the Nullable dates around it
        ''' serialize as nil.
        ''' </summary>
        Private closingByField As String
        
        Private closingDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Totals from TotalTransaction through TotalChange occupy Orders 7 to 15, the same
        ''' sequence T_Shift uses.
        ''' </summary>
        Private totalTransactionField As System.Nullable(Of Double)
        
        Private totalDiscAmountField As System.Nullable(Of Double)
        
        Private totalTaxAmountField As System.Nullable(Of Double)
        
        Private totalServiceChargeField As System.Nullable(Of Double)
        
        Private totalPB1Field As System.Nullable(Of Double)
        
        Private totalStructField As System.Nullable(Of Double)
        
        Private totalExtraChargeField As System.Nullable(Of Double)
        
        Private totalPaymentField As System.Nullable(Of Double)
        
        Private totalChangeField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Here TransactionCount is element 16, placed before ExportedFileNo; T_Shift puts it last
        ''' at 18.
        ''' </summary>
        Private transactionCountField As System.Nullable(Of Integer)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nullable integer with no counterpart in T_Shift; together with ClosingPeriod it extends
        ''' this type past T_Shift's shape.
        ''' </summary>
        Private setoranTunaiIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Last backing field, mapped to the final element at Order 20.
        ''' </summary>
        Private closingPeriodField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ShiftDate() As Date
            Get
                ' Returns Date.MinValue when never assigned, because Date is a value type with
                ' that default.
                Return Me.shiftDateField
            End Get
            Set
                Me.shiftDateField = value
                Me.RaisePropertyChanged("ShiftDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ShiftID() As String
            Get
                Return Me.shiftIDField
            End Get
            Set
                Me.shiftIDField = value
                Me.RaisePropertyChanged("ShiftID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property ShiftTimeIn() As System.Nullable(Of Date)
            Get
                ' Nothing here means the time was not supplied; the getter does not fall back to
                ' ShiftDate.
                Return Me.shiftTimeInField
            End Get
            Set
                Me.shiftTimeInField = value
                Me.RaisePropertyChanged("ShiftTimeIn")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property ShiftTimeOut() As System.Nullable(Of Date)
            Get
                ' Stored as given, with no check against ShiftTimeIn.
                Return Me.shiftTimeOutField
            End Get
            Set
                Me.shiftTimeOutField = value
                Me.RaisePropertyChanged("ShiftTimeOut")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ClosingBy() As String
            Get
                ' Returns Nothing if the element was absent from the incoming XML.
                Return Me.closingByField
            End Get
            Set
                Me.closingByField = value
                Me.RaisePropertyChanged("ClosingBy")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property ClosingDate() As System.Nullable(Of Date)
            Get
                ' A nil ClosingDate element reads back as Nothing, and an absent one leaves the
                ' field at its Nothing default.
                Return Me.closingDateField
            End Get
            Set
                Me.closingDateField = value
                Me.RaisePropertyChanged("ClosingDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property TotalTransaction() As System.Nullable(Of Double)
            Get
                ' No total in this class is computed from the others; each setter stores exactly
                ' what it receives.
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TotalDiscAmount() As System.Nullable(Of Double)
            Get
                ' Discount is kept as its own element at Order 8, independent of the transaction
                ' total.
                Return Me.totalDiscAmountField
            End Get
            Set
                Me.totalDiscAmountField = value
                Me.RaisePropertyChanged("TotalDiscAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property TotalTaxAmount() As System.Nullable(Of Double)
            Get
                ' Element 9 in this type, shared position with T_Shift.
                Return Me.totalTaxAmountField
            End Get
            Set
                Me.totalTaxAmountField = value
                Me.RaisePropertyChanged("TotalTaxAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property TotalServiceCharge() As System.Nullable(Of Double)
            Get
                ' Same Nullable handling as the other totals: Nothing becomes a nil element.
                Return Me.totalServiceChargeField
            End Get
            Set
                Me.totalServiceChargeField = value
                Me.RaisePropertyChanged("TotalServiceCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property TotalPB1() As System.Nullable(Of Double)
            Get
                ' Returned exactly as stored, like the totals before it.
                Return Me.totalPB1Field
            End Get
            Set
                Me.totalPB1Field = value
                Me.RaisePropertyChanged("TotalPB1")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TotalStruct() As System.Nullable(Of Double)
            Get
                ' Stored and returned unchanged; no rounding is applied.
                Return Me.totalStructField
            End Get
            Set
                Me.totalStructField = value
                Me.RaisePropertyChanged("TotalStruct")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property TotalExtraCharge() As System.Nullable(Of Double)
            Get
                ' Element 13, the last charge-type total before the payment pair.
                Return Me.totalExtraChargeField
            End Get
            Set
                Me.totalExtraChargeField = value
                Me.RaisePropertyChanged("TotalExtraCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property TotalPayment() As System.Nullable(Of Double)
            Get
                ' TotalPayment and TotalChange are set independently; no relation between them is
                ' enforced here.
                Return Me.totalPaymentField
            End Get
            Set
                Me.totalPaymentField = value
                Me.RaisePropertyChanged("TotalPayment")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property TotalChange() As System.Nullable(Of Double)
            Get
                ' A change value is not derived from TotalPayment minus TotalTransaction in this
                ' class.
                Return Me.totalChangeField
            End Get
            Set
                Me.totalChangeField = value
                Me.RaisePropertyChanged("TotalChange")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property TransactionCount() As System.Nullable(Of Integer)
            Get
                ' Count of type Nullable(Of Integer), written as nil when Nothing.
                Return Me.transactionCountField
            End Get
            Set
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property ExportedFileNo() As String
            Get
                ' Element 17 here because TransactionCount takes 16 in this type.
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                ' Element 18; shares its name but not its position with T_Shift, where it is 17.
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property SetoranTunaiId() As System.Nullable(Of Integer)
            Get
                ' Odd name kept as is; it is stored and notified like every other member.
                Return Me.setoranTunaiIdField
            End Get
            Set
                Me.setoranTunaiIdField = value
                Me.RaisePropertyChanged("SetoranTunaiId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property ClosingPeriod() As System.Nullable(Of Date)
            Get
                ' Final element at Order 20, one of the two members T_Shift does not carry.
                Return Me.closingPeriodField
            End Get
            Set
                ' Notification fires after the store, so listeners read the new period.
                Me.closingPeriodField = value
                Me.RaisePropertyChanged("ClosingPeriod")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ShiftList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Array of T_Shift records; the property over it is spelled shift in lower case, and that
        ''' spelling becomes the XML wrapper element name, so renaming it changes the wire format.
        ''' </summary>
        Private shiftField() As T_Shift
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property shift() As T_Shift()
            Get
                ' Same reference semantics as BPPShiftList: element edits through the returned
                ' array raise no notification.
                Return Me.shiftField
            End Get
            Set
                Me.shiftField = value
                ' Notifies with the lower-case name shift to match the property exactly.
                Me.RaisePropertyChanged("shift")
            End Set
        End Property
        
        ''' <summary>
        ''' Own event declaration, since ShiftList derives from Object rather than EntityObject.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same shape as the raiser in BPPShiftList: a new event-args object per call, no
        ''' comparison with earlier values.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run inline on the setter's thread; an exception thrown by one propagates
            ' out of the property setter.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class T_Shift
        Inherits QuadeTo.ServiceImEx.EntityObject
        
        ''' <summary>
        ''' T_Shift repeats T_BPPShift's first sixteen elements at Orders 0 to 15, then ends with
        ''' ExportedFileNo, UploadDateTime and TransactionCount, and has no SetoranTunaiId or
        ''' ClosingPeriod.
        ''' </summary>
        Private branchIDField As String
        
        Private shiftDateField As Date
        
        Private shiftIDField As String
        
        Private shiftTimeInField As System.Nullable(Of Date)
        
        Private shiftTimeOutField As System.Nullable(Of Date)
        
        Private closingByField As String
        
        Private closingDateField As System.Nullable(Of Date)
        
        Private totalTransactionField As System.Nullable(Of Double)
        
        Private totalDiscAmountField As System.Nullable(Of Double)
        
        Private totalTaxAmountField As System.Nullable(Of Double)
        
        Private totalServiceChargeField As System.Nullable(Of Double)
        
        Private totalPB1Field As System.Nullable(Of Double)
        
        Private totalStructField As System.Nullable(Of Double)
        
        Private totalExtraChargeField As System.Nullable(Of Double)
        
        Private totalPaymentField As System.Nullable(Of Double)
        
        Private totalChangeField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' String field, so Nothing leaves the ExportedFileNo element out.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Declared last and given Order 18, after UploadDateTime at 17.
        ''' </summary>
        Private transactionCountField As System.Nullable(Of Integer)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ShiftDate() As Date
            Get
                ' Non-nullable, so Date.MinValue is returned and serialized when never set.
                Return Me.shiftDateField
            End Get
            Set
                Me.shiftDateField = value
                Me.RaisePropertyChanged("ShiftDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ShiftID() As String
            Get
                Return Me.shiftIDField
            End Get
            Set
                Me.shiftIDField = value
                Me.RaisePropertyChanged("ShiftID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property ShiftTimeIn() As System.Nullable(Of Date)
            Get
                ' Nullable time; Nothing serializes as a nil element because of IsNullable:=true.
                Return Me.shiftTimeInField
            End Get
            Set
                Me.shiftTimeInField = value
                Me.RaisePropertyChanged("ShiftTimeIn")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property ShiftTimeOut() As System.Nullable(Of Date)
            Get
                Return Me.shiftTimeOutField
            End Get
            Set
                Me.shiftTimeOutField = value
                Me.RaisePropertyChanged("ShiftTimeOut")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ClosingBy() As String
            Get
                ' Nothing leaves the ClosingBy element out, as with the other plain strings.
                Return Me.closingByField
            End Get
            Set
                Me.closingByField = value
                Me.RaisePropertyChanged("ClosingBy")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property ClosingDate() As System.Nullable(Of Date)
            Get
                Return Me.closingDateField
            End Get
            Set
                Me.closingDateField = value
                Me.RaisePropertyChanged("ClosingDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property TotalTransaction() As System.Nullable(Of Double)
            Get
                ' Totals are stored exactly as assigned; none is recalculated from the others.
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TotalDiscAmount() As System.Nullable(Of Double)
            Get
                Return Me.totalDiscAmountField
            End Get
            Set
                Me.totalDiscAmountField = value
                Me.RaisePropertyChanged("TotalDiscAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property TotalTaxAmount() As System.Nullable(Of Double)
            Get
                Return Me.totalTaxAmountField
            End Get
            Set
                Me.totalTaxAmountField = value
                Me.RaisePropertyChanged("TotalTaxAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property TotalServiceCharge() As System.Nullable(Of Double)
            Get
                Return Me.totalServiceChargeField
            End Get
            Set
                Me.totalServiceChargeField = value
                Me.RaisePropertyChanged("TotalServiceCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property TotalPB1() As System.Nullable(Of Double)
            Get
                ' Returned unchanged, matching the same member in T_BPPShift at the same Order 11.
                Return Me.totalPB1Field
            End Get
            Set
                Me.totalPB1Field = value
                Me.RaisePropertyChanged("TotalPB1")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TotalStruct() As System.Nullable(Of Double)
            Get
                Return Me.totalStructField
            End Get
            Set
                Me.totalStructField = value
                Me.RaisePropertyChanged("TotalStruct")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property TotalExtraCharge() As System.Nullable(Of Double)
            Get
                Return Me.totalExtraChargeField
            End Get
            Set
                Me.totalExtraChargeField = value
                Me.RaisePropertyChanged("TotalExtraCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property TotalPayment() As System.Nullable(Of Double)
            Get
                ' Payment and change are independent fields with no enforced relationship.
                Return Me.totalPaymentField
            End Get
            Set
                Me.totalPaymentField = value
                Me.RaisePropertyChanged("TotalPayment")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property TotalChange() As System.Nullable(Of Double)
            Get
                Return Me.totalChangeField
            End Get
            Set
                Me.totalChangeField = value
                Me.RaisePropertyChanged("TotalChange")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ExportedFileNo() As String
            Get
                ' Element 16 in this type, whereas T_BPPShift uses 16 for TransactionCount.
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                ' Element 17; Nothing writes a nil element.
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property TransactionCount() As System.Nullable(Of Integer)
            Get
                ' Element 18, the last in T_Shift; a new member would need a higher Order.
                Return Me.transactionCountField
            End Get
            Set
                ' Stored as given, with no check against the number of transactions implied by the
                ' totals.
                Me.transactionCountField = value
                Me.RaisePropertyChanged("TransactionCount")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StockOnHandList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Array of R_StockOnHand items, Nothing until assigned; the lower-case property name
        ''' stockOnHand becomes the XML wrapper element name.
        ''' </summary>
        Private stockOnHandField() As R_StockOnHand
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property stockOnHand() As R_StockOnHand()
            Get
                ' Returns the live array, so element edits made by callers raise no notification.
                Return Me.stockOnHandField
            End Get
            Set
                Me.stockOnHandField = value
                ' The literal stockOnHand must match the property name for bound listeners to
                ' react.
                Me.RaisePropertyChanged("stockOnHand")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared directly because StockOnHandList derives from Object.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent is a no-op without subscribers; otherwise handlers run synchronously
            ' before the setter returns.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
