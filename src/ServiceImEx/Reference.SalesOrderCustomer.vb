' Declares XML-serializable record classes for order headers, order lines, customers and customer
' branches, plus wrapper classes that bundle them into arrays for transport. Every property
' follows one pattern: the getter returns a private backing field, and the setter stores the new
' value and then calls RaisePropertyChanged with the property's own name, so listeners read the
' updated value. The Order argument on each property fixes the element sequence in the XML.
' IsNullable decides whether an empty Nullable value is written as an explicit nil element or left
' out. CustomerList holds CustomerData items, each pairing one M_Customer with its
' M_CustomerBranch array, and SOList holds an array of SOData.
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_SO
        Inherits EntityObject
        
        ''' <summary>
        ''' Each private field backs the property of the same name below. Writing the field directly
        ''' instead of going through the property stores the value without raising any change
        ''' notification.
        ''' </summary>
        Private sONoField As String
        
        ''' <summary>
        ''' Date, number and flag fields are Nullable, so an absent value stays Nothing instead of
        ''' defaulting to 1 January 0001 or to zero. This keeps "not set" distinguishable from a
        ''' real zero or a real date.
        ''' </summary>
        Private sODateField As Nullable(Of Date)
        
        Private expDateField As Nullable(Of Date)
        
        Private deliveryDateField As Nullable(Of Date)
        
        Private customerIDField As String
        
        Private customerNameField As String
        
        Private branchIDField As String
        
        Private branchNameField As String
        
        Private delAddressField As String
        
        Private salesmanIDField As String
        
        Private salesmanNameField As String
        
        ''' <summary>
        ''' Flag-style values are Nullable(Of Short), and nothing in this class limits them to
        ''' particular codes. Any Short from -32768 to 32767, or Nothing, is accepted.
        ''' </summary>
        Private stsFreeGoodsField As Nullable(Of Short)
        
        Private stsPartialField As Nullable(Of Short)
        
        Private remarkField As String
        
        ''' <summary>
        ''' Totals, rates and amounts are stored independently. No property here computes FinalTotal
        ''' from TotalTransaction, the discounts and the tax, so a caller that changes one figure
        ''' must keep the others consistent itself.
        ''' </summary>
        Private totalTransactionField As Nullable(Of Double)
        
        Private discRateField As Nullable(Of Double)
        
        Private discAmountField As Nullable(Of Double)
        
        ''' <summary>
        ''' DiscAmount1 is a separate value from DiscAmount. With Order 16 and 17, the DiscAmount
        ''' element always precedes DiscAmount1 in the XML.
        ''' </summary>
        Private discAmount1Field As Nullable(Of Double)
        
        Private taxRateField As Nullable(Of Double)
        
        Private taxAmountField As Nullable(Of Double)
        
        Private finalTotalField As Nullable(Of Double)
        
        Private stsActiveField As Nullable(Of Short)
        
        Private stsPostedField As Nullable(Of Short)
        
        ''' <summary>
        ''' User and date fields come in pairs (entry, update, posted, closed), but the setters do
        ''' not tie them together. Setting a user leaves the paired date unchanged, and the reverse
        ''' also holds.
        ''' </summary>
        Private entryUserField As String
        
        Private entryDateField As Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As Nullable(Of Date)
        
        Private postedUserField As String
        
        Private postedDateField As Nullable(Of Date)
        
        Private closedUserField As String
        
        Private closedDateField As Nullable(Of Date)
        
        ''' <summary>
        ''' Strings without IsNullable, such as this one, are left out of the XML entirely when
        ''' Nothing rather than written as nil. On reading, a missing element leaves the field
        ''' Nothing.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Nullable(Of Date)
        
        ''' <summary>
        ''' Order 0 puts SONo first, and T_SO's 33 members use Order 0 through 32, so elements are
        ''' written in that fixed sequence. XmlSerializer requires Order on every serialized member
        ''' once any member uses it, so a new property needs its own Order value or building the
        ''' serializer fails.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SONo() As String
            Get
                Return Me.sONoField
            End Get
            Set
                Me.sONoField = value
                ' The value is stored before the notification is raised, so a handler that reads
                ' SONo sees the new value. There is no equality check, so assigning the same
                ' string again still raises. The literal must match the property name exactly, or
                ' listeners are told about a property that does not exist.
                Me.RaisePropertyChanged("SONo")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable:=true makes XmlSerializer write the element marked xsi:nil="true" when SODate
        ''' is Nothing. The element is therefore present even when empty, and reading it back
        ''' restores Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property SODate() As Nullable(Of Date)
            Get
                Return Me.sODateField
            End Get
            Set
                Me.sODateField = value
                Me.RaisePropertyChanged("SODate")
            End Set
        End Property
        
        ''' <summary>
        ''' No relation among SODate, ExpDate and DeliveryDate is checked here. Any of them may be
        ''' Nothing, and the dates may be in any order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property ExpDate() As Nullable(Of Date)
            Get
                Return Me.expDateField
            End Get
            Set
                Me.expDateField = value
                Me.RaisePropertyChanged("ExpDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property DeliveryDate() As Nullable(Of Date)
            Get
                Return Me.deliveryDateField
            End Get
            Set
                Me.deliveryDateField = value
                Me.RaisePropertyChanged("DeliveryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' CustomerID and CustomerName are independent strings: setting one neither looks up nor
        ''' changes the other. Because IsNullable is not set, both are omitted from the XML when
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
                Me.RaisePropertyChanged("CustomerID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property CustomerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                Me.customerNameField = value
                Me.RaisePropertyChanged("CustomerName")
            End Set
        End Property
        
        ''' <summary>
        ''' BranchID and BranchName are likewise unrelated stored strings. Nothing checks that the
        ''' ID exists or that the name matches it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property
        
        ''' <summary>
        ''' DelAddress is free text with no length or format check.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DelAddress() As String
            Get
                Return Me.delAddressField
            End Get
            Set
                Me.delAddressField = value
                Me.RaisePropertyChanged("DelAddress")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property SalesmanID() As String
            Get
                Return Me.salesmanIDField
            End Get
            Set
                Me.salesmanIDField = value
                Me.RaisePropertyChanged("SalesmanID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property SalesmanName() As String
            Get
                Return Me.salesmanNameField
            End Get
            Set
                Me.salesmanNameField = value
                Me.RaisePropertyChanged("SalesmanName")
            End Set
        End Property
        
        ''' <summary>
        ''' Element names are the property names exactly as written. Renaming StsFreeGoods would
        ''' change the XML element name, so it would no longer match XML produced or expected under
        ''' the old name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property StsFreeGoods() As Nullable(Of Short)
            Get
                Return Me.stsFreeGoodsField
            End Get
            Set
                Me.stsFreeGoodsField = value
                Me.RaisePropertyChanged("StsFreeGoods")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property StsPartial() As Nullable(Of Short)
            Get
                Return Me.stsPartialField
            End Get
            Set
                Me.stsPartialField = value
                Me.RaisePropertyChanged("StsPartial")
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the neighbouring numeric members, Remark has no IsNullable. A Nothing remark
        ''' therefore disappears from the output instead of appearing as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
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
        ''' Amounts are binary floating-point Doubles, so a value such as 0.1 is stored
        ''' approximately. Exact equality checks on totals after arithmetic can fail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property TotalTransaction() As Nullable(Of Double)
            Get
                Return Me.totalTransactionField
            End Get
            Set
                Me.totalTransactionField = value
                Me.RaisePropertyChanged("TotalTransaction")
            End Set
        End Property
        
        ''' <summary>
        ''' The rate is stored as given and no scale is enforced. Both 10 and 0.1 are accepted, and
        ''' this class does not fix which form callers mean.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property DiscRate() As Nullable(Of Double)
            Get
                Return Me.discRateField
            End Get
            Set
                Me.discRateField = value
                Me.RaisePropertyChanged("DiscRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property DiscAmount() As Nullable(Of Double)
            Get
                Return Me.discAmountField
            End Get
            Set
                Me.discAmountField = value
                Me.RaisePropertyChanged("DiscAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property DiscAmount1() As Nullable(Of Double)
            Get
                Return Me.discAmount1Field
            End Get
            Set
                Me.discAmount1Field = value
                Me.RaisePropertyChanged("DiscAmount1")
            End Set
        End Property
        
        ''' <summary>
        ''' TaxRate and TaxAmount are not linked. Changing the rate leaves the amount unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property TaxRate() As Nullable(Of Double)
            Get
                Return Me.taxRateField
            End Get
            Set
                Me.taxRateField = value
                Me.RaisePropertyChanged("TaxRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property TaxAmount() As Nullable(Of Double)
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
                Me.RaisePropertyChanged("TaxAmount")
            End Set
        End Property
        
        ''' <summary>
        ''' FinalTotal keeps whatever was last assigned, or Nothing. For example, with
        ''' TotalTransaction 100, DiscAmount 10 and TaxAmount 9, FinalTotal is not derived from
        ''' those values here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property FinalTotal() As Nullable(Of Double)
            Get
                Return Me.finalTotalField
            End Get
            Set
                Me.finalTotalField = value
                Me.RaisePropertyChanged("FinalTotal")
            End Set
        End Property
        
        ''' <summary>
        ''' StsActive and StsPosted are plain Nullable(Of Short) values. Setting StsPosted does not
        ''' fill PostedUser or PostedDate, so callers set those separately.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property StsActive() As Nullable(Of Short)
            Get
                Return Me.stsActiveField
            End Get
            Set
                Me.stsActiveField = value
                Me.RaisePropertyChanged("StsActive")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property StsPosted() As Nullable(Of Short)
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
        ''' Dates carry any time-of-day part into the XML; nothing here truncates them to the date
        ''' alone.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property EntryDate() As Nullable(Of Date)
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
        Public Property UpdateDate() As Nullable(Of Date)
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
        Public Property PostedDate() As Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property ClosedUser() As String
            Get
                Return Me.closedUserField
            End Get
            Set
                Me.closedUserField = value
                Me.RaisePropertyChanged("ClosedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=30)>  _
        Public Property ClosedDate() As Nullable(Of Date)
            Get
                Return Me.closedDateField
            End Get
            Set
                Me.closedDateField = value
                Me.RaisePropertyChanged("ClosedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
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
        ''' UploadDateTime is the last element of T_SO at Order 32. A member added after it would
        ''' take Order 33, which keeps the existing sequence unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=32)>  _
        Public Property UploadDateTime() As Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_SODetail
        Inherits EntityObject
        
        ''' <summary>
        ''' ID is a plain Integer, not Nullable, so it is always written to the XML. It is 0 when
        ''' never set, and a missing ID element on reading also leaves it at 0.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Holds an SONo string like T_SO's, but nothing in this class links a detail row to a T_SO
        ''' instance. Any string, or Nothing, is accepted.
        ''' </summary>
        Private sONoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' Qty, Price, both discount rates, DiscAmount and SubTotal are separate stored values,
        ''' none derived from another inside this class.
        ''' </summary>
        Private qtyField As Nullable(Of Double)
        
        Private priceField As Nullable(Of Double)
        
        Private discRate1Field As Nullable(Of Double)
        
        Private discRate2Field As Nullable(Of Double)
        
        Private discAmountField As Nullable(Of Double)
        
        Private subTotalField As Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As Nullable(Of Date)
        
        ''' <summary>
        ''' T_SODetail's 13 members use Order 0 through 12, with ID first and UploadDateTime last.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' This follows the same store-then-notify pattern as every setter in the file.
                ' Setting ID to its current value still raises the notification.
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SONo() As String
            Get
                Return Me.sONoField
            End Get
            Set
                Me.sONoField = value
                Me.RaisePropertyChanged("SONo")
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
        
        ''' <summary>
        ''' A Nothing Qty is written as a nil element, which keeps "no quantity" distinct from a
        ''' quantity of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property Qty() As Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Price() As Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        ''' <summary>
        ''' DiscRate1 and DiscRate2 are separate values at Order 7 and 8. No code here applies one
        ''' after the other or combines them into DiscAmount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property DiscRate1() As Nullable(Of Double)
            Get
                Return Me.discRate1Field
            End Get
            Set
                Me.discRate1Field = value
                Me.RaisePropertyChanged("DiscRate1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property DiscRate2() As Nullable(Of Double)
            Get
                Return Me.discRate2Field
            End Get
            Set
                Me.discRate2Field = value
                Me.RaisePropertyChanged("DiscRate2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property DiscAmount() As Nullable(Of Double)
            Get
                Return Me.discAmountField
            End Get
            Set
                Me.discAmountField = value
                Me.RaisePropertyChanged("DiscAmount")
            End Set
        End Property
        
        ''' <summary>
        ''' SubTotal is not computed here. For example, with Qty 3 and Price 5 it is not set to 15;
        ''' it keeps the last assigned value or Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property SubTotal() As Nullable(Of Double)
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        ''' <summary>
        ''' ExportedFileNo and UploadDateTime repeat the T_SO pair with the same element names. They
        ''' are set per detail row and are not copied from a header.
        ''' </summary>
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
        Public Property UploadDateTime() As Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class SOList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The property hands out the same array it holds. Replacing items inside that array
        ''' changes what SOList sees without raising PropertyChanged; only assigning a new array
        ''' through the so property raises it.
        ''' </summary>
        Private soField() As SOData
        
        ''' <summary>
        ''' XmlArray writes one wrapper element named so with one child element per array item.
        ''' Without IsNullable, a Nothing array produces no so element, while an empty array
        ''' produces an empty so wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property so() As SOData()
            Get
                Return Me.soField
            End Get
            Set
                Me.soField = value
                ' Assigning Nothing still raises PropertyChanged with the name so.
                Me.RaisePropertyChanged("so")
            End Set
        End Property
        
        ''' <summary>
        ''' SOList inherits from Object rather than EntityObject, so it declares the PropertyChanged
        ''' event itself to satisfy INotifyPropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each call builds a new PropertyChangedEventArgs and raises PropertyChanged with Me as
        ''' sender. VB RaiseEvent does nothing when no handler is attached, so calls with no
        ''' subscribers do not throw. Protected access lets derived classes raise the event too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously before the setter returns, after the field has already
            ' changed. A throwing handler therefore propagates to the caller while the new value
            ' stays stored.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CustomerData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Pairs one customer record with its branch rows. Nothing here checks that each branch's
        ''' CustomerId equals header.CustomerId.
        ''' </summary>
        Private headerField As M_Customer
        
        ''' <summary>
        ''' The branches array may be Nothing, empty, or hold any number of M_CustomerBranch rows.
        ''' </summary>
        Private branchesField() As M_CustomerBranch
        
        ''' <summary>
        ''' Lower-case property names become lower-case element names, header and branches. XML
        ''' names are case-sensitive, so changing the case here changes what the serializer reads
        ''' and writes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_Customer
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' As with SOList.so, the array is wrapped in a branches element with one child per item. A
        ''' Nothing array is omitted from the output.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_CustomerBranch()
            Get
                Return Me.branchesField
            End Get
            Set
                Me.branchesField = value
                ' Replacing the array raises one notification for branches; edits to individual
                ' branch objects do not raise it on CustomerData.
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This is the same notification helper as in SOList, repeated here because CustomerData
        ''' also inherits from Object.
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
    Partial Public Class M_Customer
        Inherits EntityObject
        
        ''' <summary>
        ''' Field names follow the property casing, such as CustomerId, which differs from
        ''' T_SO.CustomerID. The two classes therefore use different XML element names for the
        ''' customer ID.
        ''' </summary>
        Private customerIdField As String
        
        Private customerNameField As String
        
        Private registerDateField As Nullable(Of Date)
        
        Private contractDateField As Nullable(Of Date)
        
        Private pICNameField As String
        
        Private addressField As String
        
        ''' <summary>
        ''' Contact fields (two phones, three emails, two faxes) are free strings with no format
        ''' checks. Each is omitted from the XML when Nothing.
        ''' </summary>
        Private phone1Field As String
        
        Private phone2Field As String
        
        Private email1Field As String
        
        Private email2Field As String
        
        Private email3Field As String
        
        Private fax1Field As String
        
        Private fax2Field As String
        
        ''' <summary>
        ''' Plafond is stored as given with no bounds, so zero or negative values are accepted.
        ''' </summary>
        Private plafondField As Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' Active is Nullable(Of Integer) here, while T_SO keeps its flags as Nullable(Of Short).
        ''' Code copying between them must convert, and a value above 32767 does not fit a Short.
        ''' </summary>
        Private activeField As Nullable(Of Integer)
        
        Private entryUserField As String
        
        Private entryDateField As Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As Nullable(Of Date)
        
        ''' <summary>
        ''' Separate from customerIdField: setting CustomerId does not record the previous ID here.
        ''' </summary>
        Private oldCustIDField As String
        
        ''' <summary>
        ''' M_Customer's 21 members use Order 0 through 20, with CustomerId first and OldCustID last
        ''' in the element sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
                Me.RaisePropertyChanged("CustomerId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CustomerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                Me.customerNameField = value
                Me.RaisePropertyChanged("CustomerName")
            End Set
        End Property
        
        ''' <summary>
        ''' RegisterDate and ContractDate are independent, and either may be Nothing or fall before
        ''' the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property RegisterDate() As Nullable(Of Date)
            Get
                Return Me.registerDateField
            End Get
            Set
                Me.registerDateField = value
                Me.RaisePropertyChanged("RegisterDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property ContractDate() As Nullable(Of Date)
            Get
                Return Me.contractDateField
            End Get
            Set
                Me.contractDateField = value
                Me.RaisePropertyChanged("ContractDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PICName() As String
            Get
                Return Me.pICNameField
            End Get
            Set
                Me.pICNameField = value
                Me.RaisePropertyChanged("PICName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                Me.phone1Field = value
                Me.RaisePropertyChanged("Phone1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Phone2() As String
            Get
                Return Me.phone2Field
            End Get
            Set
                Me.phone2Field = value
                Me.RaisePropertyChanged("Phone2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Email1() As String
            Get
                Return Me.email1Field
            End Get
            Set
                Me.email1Field = value
                Me.RaisePropertyChanged("Email1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Email2() As String
            Get
                Return Me.email2Field
            End Get
            Set
                Me.email2Field = value
                Me.RaisePropertyChanged("Email2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Email3() As String
            Get
                Return Me.email3Field
            End Get
            Set
                Me.email3Field = value
                Me.RaisePropertyChanged("Email3")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Fax1() As String
            Get
                Return Me.fax1Field
            End Get
            Set
                Me.fax1Field = value
                Me.RaisePropertyChanged("Fax1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Fax2() As String
            Get
                Return Me.fax2Field
            End Get
            Set
                Me.fax2Field = value
                Me.RaisePropertyChanged("Fax2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property Plafond() As Nullable(Of Double)
            Get
                Return Me.plafondField
            End Get
            Set
                Me.plafondField = value
                Me.RaisePropertyChanged("Plafond")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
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
        ''' A Nothing Active is written as nil, so "unset" stays distinct from 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property Active() As Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property EntryDate() As Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property UpdateDate() As Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property OldCustID() As String
            Get
                Return Me.oldCustIDField
            End Get
            Set
                Me.oldCustIDField = value
                Me.RaisePropertyChanged("OldCustID")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_CustomerBranch
        Inherits EntityObject
        
        ''' <summary>
        ''' ID is a non-nullable Integer, so it is always written and defaults to 0.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Holds the owning customer's ID as a string. It is not kept in step with the containing
        ''' CustomerData.header automatically.
        ''' </summary>
        Private customerIdField As String
        
        Private branchIdField As String
        
        Private updateUserField As String
        
        Private updateDateField As Nullable(Of Date)
        
        ''' <summary>
        ''' M_CustomerBranch's 5 members use Order 0 through 4, with ID first and UpdateDate last.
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
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
                Me.RaisePropertyChanged("CustomerId")
            End Set
        End Property
        
        ''' <summary>
        ''' BranchId with a lower-case d produces a different element name from T_SO.BranchID, so
        ''' the two cannot be read interchangeably by name.
        ''' </summary>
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
        ''' Only update audit data is kept on branch rows. There are no entry user or entry date
        ''' members here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property UpdateDate() As Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CustomerList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each CustomerData in the array bundles a customer with its branches. The XML nests a
        ''' customer wrapper holding one CustomerData element per item, each containing header and
        ''' branches.
        ''' </summary>
        Private customerField() As CustomerData
        
        ''' <summary>
        ''' A Nothing array is omitted from the output, while an empty array writes an empty
        ''' customer wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property customer() As CustomerData()
            Get
                Return Me.customerField
            End Get
            Set
                Me.customerField = value
                Me.RaisePropertyChanged("customer")
            End Set
        End Property
        
        ''' <summary>
        ''' CustomerList inherits from Object, so it declares its own PropertyChanged event to
        ''' implement INotifyPropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same helper as in SOList and CustomerData. It raises synchronously with Me as sender and
        ''' does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
