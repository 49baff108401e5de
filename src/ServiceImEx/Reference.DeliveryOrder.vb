' Defines the XML-serializable records that carry delivery orders and sales orders through a
' service call. A DOData pairs one T_DO header with an array of T_DODetail lines. DOList wraps an
' array of DOData so several orders travel in one message, and SOData gives a T_SO header and
' T_SODetail lines the same shape. Every property is a plain field behind a setter that stores the
' value and then raises PropertyChanged with the property's own name, so bound listeners see each
' assignment. XmlSerializer reads and writes elements in each property's Order, and nothing here
' validates, computes or cross-checks values.
Namespace ServiceImEx
    
    ''' <summary>
    ''' The attribute block puts the type's elements in the service's XML namespace, marks the type
    ''' for binary serialization and has the debugger step over its members. DOList and SOData carry
    ''' the same block. A type given a different namespace would write its elements under that
    ''' namespace instead, so keep them consistent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class DOData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until assigned. Because the header element is not marked nullable,
        ''' XmlSerializer then writes no header element at all.
        ''' </summary>
        Private headerField As T_DO
        
        ''' <summary>
        ''' Nothing and an empty array serialize differently: Nothing emits no details element,
        ''' while an empty array emits an empty details wrapper.
        ''' </summary>
        Private detailsField() As T_DODetail
        
        ''' <summary>
        ''' Order 0 puts header ahead of details. Once any member of a type has an Order,
        ''' XmlSerializer requires every serialized member of that type to have one, so a new
        ''' property here needs its own Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_DO
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' The event fires on every assignment, even when the new value equals the old one.
                ' It also fires while XmlSerializer fills the object during deserialization,
                ' because it assigns through this setter.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray wraps the items in one details element with one child per line. The child
        ''' element name comes from the item type because no XmlArrayItem overrides it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_DODetail()
            Get
                Return Me.detailsField
            End Get
            Set
                ' The array reference is stored as given. Later edits to its elements change this
                ' DOData without raising PropertyChanged; only replacing the whole array notifies.
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared here because DOData inherits only Object; data bindings and other listeners
        ''' subscribe to this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The string passed must match a property name exactly, or listeners that look for that
        ''' name will miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no subscribers RaiseEvent does nothing, so setters cost little when nobody is
            ' bound.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_DO
        Inherits EntityObject
        
        ''' <summary>
        ''' T_DO is the header type held by DOData.header. Its private fields mirror its properties
        ''' one to one, and the setters shown are the only place in this class that changes them.
        ''' </summary>
        Private dONoField As String
        
        ''' <summary>
        ''' Dates and numbers use Nullable so an absent value is distinct from zero or
        ''' Date.MinValue. A Nothing here serializes as an element marked nil rather than being left
        ''' out.
        ''' </summary>
        Private dODateField As System.Nullable(Of Date)
        
        Private customerIDField As String
        
        Private customerNameField As String
        
        Private branchIDField As String
        
        Private branchNameField As String
        
        Private sONoField As String
        
        Private sODateField As System.Nullable(Of Date)
        
        Private refNoField As String
        
        Private deliveryByField As String
        
        Private vehicleNoField As String
        
        Private remarkField As String
        
        ''' <summary>
        ''' The amount fields are independent. Setting TotalTransaction, DiscRate or TaxRate does
        ''' not recompute DiscAmount, DiscAmount1, TaxAmount or FinalTotal. For example, setting
        ''' TotalTransaction to 100 and DiscRate to 10 leaves FinalTotal at whatever it held before,
        ''' so the caller must set each figure it wants sent.
        ''' </summary>
        Private totalTransactionField As System.Nullable(Of Double)
        
        Private discRateField As System.Nullable(Of Double)
        
        Private discAmountField As System.Nullable(Of Double)
        
        Private discAmount1Field As System.Nullable(Of Double)
        
        Private taxRateField As System.Nullable(Of Double)
        
        Private taxAmountField As System.Nullable(Of Double)
        
        Private finalTotalField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' The Sts fields are Short values whose meanings are not given in this class. Nothing is
        ''' written as nil, which a reader can tell apart from 0.
        ''' </summary>
        Private stsActiveField As System.Nullable(Of Short)
        
        Private stsSReturnField As System.Nullable(Of Short)
        
        Private stsSInvField As System.Nullable(Of Short)
        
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
        
        ''' <summary>
        ''' Element names come from property names. Renaming DONo or any other property changes the
        ''' XML element name and breaks exchange with a peer still using the old name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DONo() As String
            Get
                Return Me.dONoField
            End Get
            Set
                Me.dONoField = value
                Me.RaisePropertyChanged("DONo")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable true makes a Nothing DODate appear as an empty element with xsi:nil set, so
        ''' readers receive an explicit null. The String properties lack this flag and vanish from
        ''' the XML when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property DODate() As System.Nullable(Of Date)
            Get
                Return Me.dODateField
            End Get
            Set
                Me.dODateField = value
                Me.RaisePropertyChanged("DODate")
            End Set
        End Property
        
        ''' <summary>
        ''' Order values in T_DO run consecutively from 0. A new property needs a distinct value
        ''' that places its element where the peer expects it in the sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
                Me.RaisePropertyChanged("CustomerID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CustomerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                Me.customerNameField = value
                Me.RaisePropertyChanged("CustomerName")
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
        Public Property SONo() As String
            Get
                Return Me.sONoField
            End Get
            Set
                Me.sONoField = value
                Me.RaisePropertyChanged("SONo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property SODate() As System.Nullable(Of Date)
            Get
                Return Me.sODateField
            End Get
            Set
                Me.sODateField = value
                Me.RaisePropertyChanged("SODate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property RefNo() As String
            Get
                Return Me.refNoField
            End Get
            Set
                Me.refNoField = value
                Me.RaisePropertyChanged("RefNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DeliveryBy() As String
            Get
                Return Me.deliveryByField
            End Get
            Set
                Me.deliveryByField = value
                Me.RaisePropertyChanged("DeliveryBy")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property VehicleNo() As String
            Get
                Return Me.vehicleNoField
            End Get
            Set
                Me.vehicleNoField = value
                Me.RaisePropertyChanged("VehicleNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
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
        ''' TotalTransaction starts as Nothing and is written as nil until some caller assigns it. A
        ''' value of 0 is a real zero, not an absent amount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property TotalTransaction() As System.Nullable(Of Double)
            Get
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property DiscRate() As System.Nullable(Of Double)
            Get
                Return Me.discRateField
            End Get
            Set
                Me.discRateField = value
                Me.RaisePropertyChanged("DiscRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property DiscAmount() As System.Nullable(Of Double)
            Get
                Return Me.discAmountField
            End Get
            Set
                Me.discAmountField = value
                Me.RaisePropertyChanged("DiscAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property DiscAmount1() As System.Nullable(Of Double)
            Get
                Return Me.discAmount1Field
            End Get
            Set
                Me.discAmount1Field = value
                Me.RaisePropertyChanged("DiscAmount1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property TaxRate() As System.Nullable(Of Double)
            Get
                Return Me.taxRateField
            End Get
            Set
                Me.taxRateField = value
                Me.RaisePropertyChanged("TaxRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property TaxAmount() As System.Nullable(Of Double)
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
                Me.RaisePropertyChanged("TaxAmount")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as Double, so decimal money values can carry binary rounding. For example, 0.1
        ''' plus 0.2 gives 0.30000000000000004, and that digit string is what gets serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property FinalTotal() As System.Nullable(Of Double)
            Get
                Return Me.finalTotalField
            End Get
            Set
                Me.finalTotalField = value
                Me.RaisePropertyChanged("FinalTotal")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property StsActive() As System.Nullable(Of Short)
            Get
                Return Me.stsActiveField
            End Get
            Set
                Me.stsActiveField = value
                Me.RaisePropertyChanged("StsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property StsSReturn() As System.Nullable(Of Short)
            Get
                Return Me.stsSReturnField
            End Get
            Set
                Me.stsSReturnField = value
                Me.RaisePropertyChanged("StsSReturn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property StsSInv() As System.Nullable(Of Short)
            Get
                Return Me.stsSInvField
            End Get
            Set
                Me.stsSInvField = value
                Me.RaisePropertyChanged("StsSInv")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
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
        ''' XmlSerializer writes Date values as xs:dateTime text. The value's Kind decides whether a
        ''' local offset, a Z or no zone is written, so the same instant stored as Local or as Utc
        ''' produces different strings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=28)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        ''' <summary>
        ''' ExportedFileNo, UploadDateTime and SLocID also appear on T_DODetail. Nothing here keeps
        ''' the header and line values in step.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=30)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' SLocID is the last header element, at Order 31; a property appended after it would take
        ''' Order 32.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_DODetail
        Inherits EntityObject
        
        ''' <summary>
        ''' ID is a plain Integer, so it defaults to 0 and is always written, even on a line that
        ''' never had an ID assigned. That default cannot be told apart from a real 0.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Each line's DONo is separate from the header's DONo. The code does not check that a
        ''' line's value matches the T_DO it travels with.
        ''' </summary>
        Private dONoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Qty, Price and the discount fields are stored only. SubTotal is not derived from them:
        ''' with Qty 2 and Price 50, SubTotal stays Nothing until set rather than becoming 100.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private priceField As System.Nullable(Of Double)
        
        Private discRate1Field As System.Nullable(Of Double)
        
        Private discRate2Field As System.Nullable(Of Double)
        
        Private discAmountField As System.Nullable(Of Double)
        
        Private subTotalField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' COGS, unlike the other amounts, is a non-nullable Double with no nil form. It defaults
        ''' to 0 and is written on every line.
        ''' </summary>
        Private cOGSField As Double
        
        Private sLocIDField As String
        
        Private expireDateField As System.Nullable(Of Date)
        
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
        Public Property DONo() As String
            Get
                Return Me.dONoField
            End Get
            Set
                Me.dONoField = value
                Me.RaisePropertyChanged("DONo")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property DiscRate1() As System.Nullable(Of Double)
            Get
                Return Me.discRate1Field
            End Get
            Set
                Me.discRate1Field = value
                Me.RaisePropertyChanged("DiscRate1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property DiscRate2() As System.Nullable(Of Double)
            Get
                Return Me.discRate2Field
            End Get
            Set
                Me.discRate2Field = value
                Me.RaisePropertyChanged("DiscRate2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property DiscAmount() As System.Nullable(Of Double)
            Get
                Return Me.discAmountField
            End Get
            Set
                Me.discAmountField = value
                Me.RaisePropertyChanged("DiscAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property SubTotal() As System.Nullable(Of Double)
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        ''' <summary>
        ''' No IsNullable flag is needed because a Double can never be Nothing. When deserializing
        ''' input that omits this element, COGS keeps 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property COGS() As Double
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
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
        ''' ExpireDate is the last line element, at Order 15. The line's Order numbering is
        ''' independent of the header's.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property ExpireDate() As System.Nullable(Of Date)
            Get
                Return Me.expireDateField
            End Get
            Set
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DOList is the list wrapper. Its deliveryOrder array element holds one child per DOData, so a
    ''' single message can carry several headers, each with its own lines.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class DOList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' As with details, a Nothing array writes no element and an empty array writes an empty
        ''' deliveryOrder element. The array is held by reference, and changes to its elements raise
        ''' no event.
        ''' </summary>
        Private deliveryOrderField() As DOData
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property deliveryOrder() As DOData()
            Get
                Return Me.deliveryOrderField
            End Get
            Set
                Me.deliveryOrderField = value
                ' Fires only when the array itself is replaced. A change to an order inside it, or
                ' to that order's header or lines, does not surface here; a listener wanting those
                ' must subscribe to each DOData.
                Me.RaisePropertyChanged("deliveryOrder")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The same pattern as DOData. Each of the three wrapper classes declares its own event and
        ''' raiser because each inherits only Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' SOData has the same header-plus-lines shape as DOData, but with T_SO and T_SODetail. Its
    ''' header element is also written before details by Order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SOData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until assigned, and then omitted from the XML like DOData's header, since the
        ''' element is not marked nullable.
        ''' </summary>
        Private headerField As T_SO
        
        Private detailsField() As T_SODetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_SO
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Child elements inside details take their name from T_SODetail, the item type, because no
        ''' XmlArrayItem overrides it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_SODetail()
            Get
                Return Me.detailsField
            End Get
            Set
                ' Stores the caller's array reference; element edits made through that reference
                ' later raise no notification here.
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' With no subscribers this is a no-op. The name passed must match the property exactly
            ' for bound listeners to react.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
