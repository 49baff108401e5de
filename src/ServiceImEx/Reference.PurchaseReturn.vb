Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Holds one purchase return as a header plus its detail lines, and PRetList.pret holds arrays
    ''' of these. XmlType puts the type in the service's namespace, so incoming XML must use that
    ''' namespace to map onto it. DebuggerStepThrough makes the debugger step over these members, so
    ''' breakpoints belong in calling code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PRetData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Single header record, Nothing until assigned. While it is Nothing the serializer writes
        ''' no header element.
        ''' </summary>
        Private headerField As T_PurchaseReturn
        
        ''' <summary>
        ''' Detail lines are kept as a plain array, so adding lines means assigning a new array
        ''' through details rather than resizing this one.
        ''' </summary>
        Private detailsField() As T_PurchaseReturnDetail
        
        ''' <summary>
        ''' Serialized first (Order 0). Replacing the header raises the notification here, but edits
        ''' to properties of the existing header object notify only the header's own listeners, not
        ''' listeners on this PRetData.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_PurchaseReturn
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Written after header (Order 1) as a details wrapper element with one child per array
        ''' item. A Nothing array produces no wrapper, and an empty array produces an empty one.
        ''' Assigning into an element, as in details(0) = x, bypasses this setter and raises
        ''' nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_PurchaseReturnDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners such as data-binding code subscribe here. The event arguments carry only the
        ''' changed property name, not the old or new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters call it unconditionally.
        ''' Because it is Protected, derived types can notify under their own names. The string must
        ''' match the property name exactly, or a listener that filters by name misses the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_PurchaseReturn
        Inherits EntityObject
        
        ''' <summary>
        ''' Backing fields for the purchase return header. Strings start as Nothing and the Nullable
        ''' fields start with no value, and each field is reached only through the property of
        ''' matching name.
        ''' </summary>
        Private pRetNoField As String
        
        ''' <summary>
        ''' Nullable, so an absent date stays distinct from Date.MinValue instead of collapsing into
        ''' it.
        ''' </summary>
        Private pRetDateField As System.Nullable(Of Date)
        
        Private supplierIDField As String
        
        Private supplierNameField As String
        
        Private branchIDField As String
        
        Private branchNameField As String
        
        Private gRNoField As String
        
        Private gRDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Amounts and rates are Nullable(Of Double), which is binary floating point. A value such
        ''' as 0.1 is not held exactly, so sums of these fields can differ slightly from decimal
        ''' arithmetic.
        ''' </summary>
        Private totalTransactionField As System.Nullable(Of Double)
        
        Private discRateField As System.Nullable(Of Double)
        
        Private discAmountField As System.Nullable(Of Double)
        
        Private discAmount1Field As System.Nullable(Of Double)
        
        Private taxRateField As System.Nullable(Of Double)
        
        Private taxAmountField As System.Nullable(Of Double)
        
        Private finalAmountField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' Status values are Nullable(Of Short), and the class places no limit on which values they
        ''' carry.
        ''' </summary>
        Private stsActiveField As System.Nullable(Of Short)
        
        Private stsPInvField As System.Nullable(Of Short)
        
        Private stsPostedField As System.Nullable(Of Short)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private sLocIDField As String
        
        Private nRIdField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' First element of the header (Order 0). String properties here carry no IsNullable, so a
        ''' Nothing value is omitted from the XML rather than written as nil. Reading XML that lacks
        ''' the element leaves the property Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PRetNo() As String
            Get
                Return Me.pRetNoField
            End Get
            Set
                Me.pRetNoField = value
                Me.RaisePropertyChanged("PRetNo")
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: with PRetDate set to Nothing, the serializer writes an empty PRetDate
        ''' element marked xsi:nil. Reading that element back yields Nothing again rather than a
        ''' default date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property PRetDate() As System.Nullable(Of Date)
            Get
                Return Me.pRetDateField
            End Get
            Set
                Me.pRetDateField = value
                Me.RaisePropertyChanged("PRetDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property SupplierID() As String
            Get
                Return Me.supplierIDField
            End Get
            Set
                Me.supplierIDField = value
                Me.RaisePropertyChanged("SupplierID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SupplierName() As String
            Get
                Return Me.supplierNameField
            End Get
            Set
                Me.supplierNameField = value
                Me.RaisePropertyChanged("SupplierName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property GRNo() As String
            Get
                Return Me.gRNoField
            End Get
            Set
                Me.gRNoField = value
                Me.RaisePropertyChanged("GRNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property GRDate() As System.Nullable(Of Date)
            Get
                Return Me.gRDateField
            End Get
            Set
                Me.gRDateField = value
                Me.RaisePropertyChanged("GRDate")
            End Set
        End Property
        
        ''' <summary>
        ''' The class keeps no relation between the amount fields. Setting TotalTransaction leaves
        ''' DiscAmount, TaxAmount and FinalAmount untouched, because each setter writes only its own
        ''' field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TotalTransaction() As System.Nullable(Of Double)
            Get
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property DiscRate() As System.Nullable(Of Double)
            Get
                Return Me.discRateField
            End Get
            Set
                Me.discRateField = value
                Me.RaisePropertyChanged("DiscRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property DiscAmount() As System.Nullable(Of Double)
            Get
                Return Me.discAmountField
            End Get
            Set
                Me.discAmountField = value
                Me.RaisePropertyChanged("DiscAmount")
            End Set
        End Property
        
        ''' <summary>
        ''' DiscAmount1 sits between DiscAmount and TaxRate because of its Order value of 11. Order
        ''' values alone fix the element sequence, so changing one changes the XML this type
        ''' produces.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property DiscAmount1() As System.Nullable(Of Double)
            Get
                Return Me.discAmount1Field
            End Get
            Set
                Me.discAmount1Field = value
                Me.RaisePropertyChanged("DiscAmount1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TaxRate() As System.Nullable(Of Double)
            Get
                Return Me.taxRateField
            End Get
            Set
                Me.taxRateField = value
                Me.RaisePropertyChanged("TaxRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property TaxAmount() As System.Nullable(Of Double)
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
                Me.RaisePropertyChanged("TaxAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property FinalAmount() As System.Nullable(Of Double)
            Get
                Return Me.finalAmountField
            End Get
            Set
                Me.finalAmountField = value
                Me.RaisePropertyChanged("FinalAmount")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' The setter does no comparison, so assigning the value StsActive already holds still
        ''' raises PropertyChanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property StsActive() As System.Nullable(Of Short)
            Get
                Return Me.stsActiveField
            End Get
            Set
                Me.stsActiveField = value
                Me.RaisePropertyChanged("StsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property StsPInv() As System.Nullable(Of Short)
            Get
                Return Me.stsPInvField
            End Get
            Set
                Me.stsPInvField = value
                Me.RaisePropertyChanged("StsPInv")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        ''' <summary>
        ''' The user and date pairs (EntryUser with EntryDate, UpdateUser with UpdateDate,
        ''' PostedUser with PostedDate) are set independently. Assigning a user fills in no date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of the header (Order 28). XmlSerializer rejects a type where only some
        ''' serialized members declare Order, so any new property needs one too; Order 29 would
        ''' place it after NRId.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=28)>  _
        Public Property NRId() As System.Nullable(Of Integer)
            Get
                Return Me.nRIdField
            End Get
            Set
                Me.nRIdField = value
                Me.RaisePropertyChanged("NRId")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level container for a batch of purchase returns, with the same notification pattern as
    ''' PRetData but its own separate event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PRetList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until assigned. The serializer then omits the pret wrapper entirely rather than
        ''' writing an empty one.
        ''' </summary>
        Private pretField() As PRetData
        
        ''' <summary>
        ''' Written as a pret wrapper element holding one PRetData child per item. Replacing the
        ''' array raises pret here. Editing an item, or that item's header or details, notifies only
        ''' that item's listeners.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pret() As PRetData()
            Get
                Return Me.pretField
            End Get
            Set
                Me.pretField = value
                Me.RaisePropertyChanged("pret")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only when the whole pret array is replaced.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same behavior as PRetData.RaisePropertyChanged: it is a no-op without handlers, and the
        ''' name string must match the property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same header-plus-details shape as PRetData, but for goods receipts. The two classes share no
    ''' base type beyond Object, so code that handles both cannot treat them through a common type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GRData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Goods receipt header, Nothing until assigned and then omitted from the XML.
        ''' </summary>
        Private headerField As T_GR
        
        ''' <summary>
        ''' Receipt lines as a plain array. Changing the count means assigning a new array through
        ''' details.
        ''' </summary>
        Private detailsField() As T_GRDetail
        
        ''' <summary>
        ''' Serialized first (Order 0). Only replacing the header object raises the notification
        ''' here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_GR
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Written after header as a details wrapper with one child per T_GRDetail. Nothing omits
        ''' the wrapper, and an empty array writes an empty wrapper. Element assignments bypass the
        ''' setter.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_GRDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised with header or details as the property name, and only when a whole value is
        ''' replaced.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' A no-op when nothing is subscribed, so both setters call it unconditionally after
        ''' storing the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
