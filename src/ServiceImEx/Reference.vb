' Defines the XML-serializable records exchanged with a web service: a member record, a top-up
' record with a list wrapper, and production records. In the production records, one header and
' its detail lines travel together inside ProductionData, and ProductionList gathers those into an
' array. Every property is a field-backed accessor whose setter stores the value first and then
' passes the property name to RaisePropertyChanged. XmlSerializer writes and reads each class's
' elements in the sequence fixed by the Order arguments. The four classes inheriting EntityObject
' take RaisePropertyChanged from it, while the three wrapper classes declare the event and its
' raiser themselves.
Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class M_Member
        Inherits EntityObject
        
        ''' <summary>
        ''' M_Member carries 26 values of its own, one field per property, serialized as elements 0
        ''' through 25 in field order. String fields start as Nothing and are left out of the XML
        ''' while unset. Each nullable field starts without a value and is written as an element
        ''' marked xsi:nil.
        ''' </summary>
        Private memberIDField As String
        
        Private memberNameField As String
        
        Private barcodeNoField As String
        
        ''' <summary>
        ''' Dates are wrapped in Nullable so that "not set" stays distinct from a default Date. When
        ''' a nil or absent element is read, the field is left without a value rather than given a
        ''' date.
        ''' </summary>
        Private registerDateField As System.Nullable(Of Date)
        
        Private expDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Kept as a nullable Integer rather than a Boolean. Any integer passes through unchanged,
        ''' because nothing in this class limits its range.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)
        
        Private birthDateField As System.Nullable(Of Date)
        
        Private kTPNoField As String
        
        Private addressField As String
        
        Private phoneField As String
        
        Private mobileField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' The five Double fields from DiscountRate to Credit accept any value, negative or
        ''' fractional. Nothing in this class bounds, rounds or relates them to one another.
        ''' </summary>
        Private discountRateField As System.Nullable(Of Double)
        
        Private plafondField As System.Nullable(Of Double)
        
        Private countPointField As System.Nullable(Of Double)
        
        Private depositField As System.Nullable(Of Double)
        
        Private creditField As System.Nullable(Of Double)
        
        Private groupMemberIDField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private oldMemberIDField As String
        
        Private genderField As String
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order fixes this as the first element written and expected. Once any member of a type
        ''' carries an Order, XmlSerializer requires every serialized member of that type to carry
        ''' one. A property added here therefore needs its own unique Order, or serialization fails
        ''' with InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MemberID() As String
            Get
                Return Me.memberIDField
            End Get
            Set
                ' The field is assigned before the notification, so a handler that reads MemberID
                ' sees the new value. The notification fires on every assignment, even when the
                ' value is unchanged.
                Me.memberIDField = value
                ' The string must match the property name exactly. If the property is renamed
                ' without updating this text, listeners keep watching the old name and never
                ' refresh.
                Me.RaisePropertyChanged("MemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MemberName() As String
            Get
                Return Me.memberNameField
            End Get
            Set
                Me.memberNameField = value
                Me.RaisePropertyChanged("MemberName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BarcodeNo() As String
            Get
                Return Me.barcodeNoField
            End Get
            Set
                Me.barcodeNoField = value
                Me.RaisePropertyChanged("BarcodeNo")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable makes an unset date travel as an element marked nil instead of being dropped.
        ''' For example, RegisterDate = Nothing writes an empty RegisterDate element with
        ''' xsi:nil="true". A MemberName of Nothing, which has no IsNullable, produces no element at
        ''' all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property RegisterDate() As System.Nullable(Of Date)
            Get
                Return Me.registerDateField
            End Get
            Set
                Me.registerDateField = value
                Me.RaisePropertyChanged("RegisterDate")
            End Set
        End Property
        
        ''' <summary>
        ''' No check ties ExpDate to RegisterDate. An expiry earlier than registration is stored and
        ''' serialized exactly as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property ExpDate() As System.Nullable(Of Date)
            Get
                Return Me.expDateField
            End Get
            Set
                Me.expDateField = value
                Me.RaisePropertyChanged("ExpDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Reading Active.Value while it has no value throws InvalidOperationException. Callers
        ''' test HasValue or use GetValueOrDefault, which yields 0 here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property BirthDate() As System.Nullable(Of Date)
            Get
                Return Me.birthDateField
            End Get
            Set
                Me.birthDateField = value
                Me.RaisePropertyChanged("BirthDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Strings such as KTPNo get no length or format check in this class. Whatever text is
        ''' assigned is serialized verbatim, with the serializer escaping XML-special characters.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property KTPNo() As String
            Get
                Return Me.kTPNoField
            End Get
            Set
                Me.kTPNoField = value
                Me.RaisePropertyChanged("KTPNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property
        
        ''' <summary>
        ''' Phone and Mobile are independent strings. Setting one never fills, clears or validates
        ''' the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
                Me.RaisePropertyChanged("Phone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Mobile() As String
            Get
                Return Me.mobileField
            End Get
            Set
                Me.mobileField = value
                Me.RaisePropertyChanged("Mobile")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property
        
        ''' <summary>
        ''' Before any arithmetic on DiscountRate or the Double properties that follow, test
        ''' HasValue or call GetValueOrDefault, because .Value on an unset nullable throws. Nullable
        ''' arithmetic such as Plafond - Credit yields no value at all when either side is unset,
        ''' rather than treating the unset side as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property DiscountRate() As System.Nullable(Of Double)
            Get
                Return Me.discountRateField
            End Get
            Set
                Me.discountRateField = value
                Me.RaisePropertyChanged("DiscountRate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property Plafond() As System.Nullable(Of Double)
            Get
                Return Me.plafondField
            End Get
            Set
                Me.plafondField = value
                Me.RaisePropertyChanged("Plafond")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property CountPoint() As System.Nullable(Of Double)
            Get
                Return Me.countPointField
            End Get
            Set
                Me.countPointField = value
                Me.RaisePropertyChanged("CountPoint")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property Deposit() As System.Nullable(Of Double)
            Get
                Return Me.depositField
            End Get
            Set
                Me.depositField = value
                Me.RaisePropertyChanged("Deposit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property Credit() As System.Nullable(Of Double)
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
                Me.RaisePropertyChanged("Credit")
            End Set
        End Property
        
        ''' <summary>
        ''' Held as a plain string. Nothing here resolves or checks it against other records.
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
        
        ''' <summary>
        ''' EntryUser/EntryDate and UpdateUser/UpdateDate are independent pairs. This class fills
        ''' none of them automatically, so the code that saves a record has to set them itself.
        ''' </summary>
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
        ''' An unset EntryDate is still written, as a nil element, because IsNullable is true. An
        ''' unset EntryUser is omitted instead.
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
        
        ''' <summary>
        ''' Another plain string with no link to MemberID in this class. Changing MemberID does not
        ''' copy the old value here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property OldMemberID() As String
            Get
                Return Me.oldMemberIDField
            End Get
            Set
                Me.oldMemberIDField = value
                Me.RaisePropertyChanged("OldMemberID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property Gender() As String
            Get
                Return Me.genderField
            End Get
            Set
                Me.genderField = value
                Me.RaisePropertyChanged("Gender")
            End Set
        End Property
        
        ''' <summary>
        ''' ExportedFileNo and UploadDateTime hold the highest Orders in M_Member, T_TopUpIsmart and
        ''' T_Production, so in those three records this pair is written last.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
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
        ''' Order 25 makes this the final element of a member record. A property added after it
        ''' needs Order 26 to keep the sequence unique.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=25)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps an array of top-up records so they can be sent or received as one object. It inherits
    ''' directly from Object, so it declares its own PropertyChanged event and raiser instead of
    ''' relying on EntityObject.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class TopUpIsmartList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until assigned. XmlSerializer omits the topup wrapper element for a
        ''' Nothing array but writes an empty wrapper for a zero-length array, so the two cases look
        ''' different in the XML.
        ''' </summary>
        Private topupField() As T_TopUpIsmart
        
        ''' <summary>
        ''' Declared here because this class does not inherit EntityObject. Listeners attach with
        ''' AddHandler or through a WithEvents variable.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' XmlArrayAttribute writes a topup wrapper element holding one child per T_TopUpIsmart
        ''' item. Only assigning a whole new array raises a notification; replacing individual items
        ''' inside the existing array raises none.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property topup() As T_TopUpIsmart()
            Get
                Return Me.topupField
            End Get
            Set
                Me.topupField = value
                Me.RaisePropertyChanged("topup")
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so calls made before anyone
        ''' subscribes simply pass. A fresh PropertyChangedEventArgs is built on each call, carrying
        ''' the name supplied by the setter.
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
    Partial Public Class T_TopUpIsmart
        Inherits EntityObject
        
        ''' <summary>
        ''' T_TopUpIsmart has 14 values of its own, serialized as elements 0 through 13. TopUpDate,
        ''' Amount, VoucherDate and UploadDateTime are its only nullable fields and the only ones
        ''' marked IsNullable.
        ''' </summary>
        Private topUpNoField As String
        
        Private topUpDateField As System.Nullable(Of Date)
        
        Private branchIDField As String
        
        Private pOSNoField As String
        
        Private cashierIDField As String
        
        Private userIDField As String
        
        Private operatorField As String
        
        Private vTypeField As String
        
        ''' <summary>
        ''' Amount is a nullable Double with no sign, range or rounding check in this class. An
        ''' unset Amount is written as a nil element, not as 0.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private hPNoField As String
        
        Private voucherSNField As String
        
        Private voucherDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TopUpNo() As String
            Get
                Return Me.topUpNoField
            End Get
            Set
                Me.topUpNoField = value
                Me.RaisePropertyChanged("TopUpNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property TopUpDate() As System.Nullable(Of Date)
            Get
                Return Me.topUpDateField
            End Get
            Set
                Me.topUpDateField = value
                Me.RaisePropertyChanged("TopUpDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property POSNo() As String
            Get
                Return Me.pOSNoField
            End Get
            Set
                Me.pOSNoField = value
                Me.RaisePropertyChanged("POSNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CashierID() As String
            Get
                Return Me.cashierIDField
            End Get
            Set
                Me.cashierIDField = value
                Me.RaisePropertyChanged("CashierID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
                Me.RaisePropertyChanged("UserID")
            End Set
        End Property
        
        ''' <summary>
        ''' Operator is a Visual Basic keyword, so the property declaration needs brackets. Both the
        ''' XML element and the change notification use the plain name Operator.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Operator]() As String
            Get
                Return Me.operatorField
            End Get
            Set
                Me.operatorField = value
                Me.RaisePropertyChanged("Operator")
            End Set
        End Property
        
        ''' <summary>
        ''' VType is a free-form string here. No set of allowed values is enforced.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property VType() As String
            Get
                Return Me.vTypeField
            End Get
            Set
                Me.vTypeField = value
                Me.RaisePropertyChanged("VType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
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
        ''' HPNo is stored as text, so leading zeros and separators survive unchanged, which a
        ''' numeric type would not preserve.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property HPNo() As String
            Get
                Return Me.hPNoField
            End Get
            Set
                Me.hPNoField = value
                Me.RaisePropertyChanged("HPNo")
            End Set
        End Property
        
        ''' <summary>
        ''' VoucherSN and VoucherDate are independent. Assigning one does not set or check the
        ''' other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property VoucherSN() As String
            Get
                Return Me.voucherSNField
            End Get
            Set
                Me.voucherSNField = value
                Me.RaisePropertyChanged("VoucherSN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property VoucherDate() As System.Nullable(Of Date)
            Get
                Return Me.voucherDateField
            End Get
            Set
                Me.voucherDateField = value
                Me.RaisePropertyChanged("VoucherDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 12 puts ExportedFileNo just before UploadDateTime, the last element of a top-up
        ''' record.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs one T_Production header with its T_ProductionDetail lines so that a production travels
    ''' as a single element. The header and the details each carry a ProdNo, but nothing in this
    ''' class checks that those values agree.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProductionData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A Nothing header is left out of the XML, because the header element has no IsNullable.
        ''' When the header element is absent on read, this field stays Nothing, so readers must
        ''' check it before use.
        ''' </summary>
        Private headerField As T_Production
        
        ''' <summary>
        ''' Holds the detail lines. Nothing means the details wrapper is omitted, while a
        ''' zero-length array writes an empty wrapper.
        ''' </summary>
        Private detailsField() As T_ProductionDetail
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Orders 0 and 1 put the header element before the details wrapper. Reordering them
        ''' changes the element sequence that the other side reads.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Production
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Each item is written as a T_ProductionDetail child of the details wrapper. Editing an
        ''' item in place notifies only through that item's own setters, not through this property.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_ProductionDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as in TopUpIsmartList. With no subscribers, RaiseEvent is a no-op.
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
    Partial Public Class T_Production
        Inherits EntityObject
        
        ''' <summary>
        ''' T_Production carries 18 values of its own, serialized as elements 0 through 17. Seven of
        ''' them are nullable and marked IsNullable: ProdDate, Qty, StsPosted, EntryDate,
        ''' UpdateDate, PostedDate and UploadDateTime.
        ''' </summary>
        Private prodNoField As String
        
        Private prodDateField As System.Nullable(Of Date)
        
        Private branchIDField As String
        
        Private branchNameField As String
        
        ''' <summary>
        ''' ItemId and ItemName sit on the header. Detail lines carry their own ItemIDSource and
        ''' ItemNameSource, and no code here relates the two.
        ''' </summary>
        Private itemIdField As String
        
        Private itemNameField As String
        
        ''' <summary>
        ''' Qty and UOM are separate values, and no unit conversion happens in this class. A
        ''' quantity should therefore always be read together with the UOM stored beside it.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private uOMField As String
        
        Private remarkField As String
        
        ''' <summary>
        ''' A nullable Short. Setting it does not touch PostedUser or PostedDate, which must be
        ''' assigned separately.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order 0 makes ProdNo the first element of the header, in the same way that ProdNo is
        ''' element 1 of each detail line.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ProdNo() As String
            Get
                Return Me.prodNoField
            End Get
            Set
                Me.prodNoField = value
                Me.RaisePropertyChanged("ProdNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property ProdDate() As System.Nullable(Of Date)
            Get
                Return Me.prodDateField
            End Get
            Set
                Me.prodDateField = value
                Me.RaisePropertyChanged("ProdDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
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
        ''' An unset StsPosted is written as a nil element. Reading .Value without checking HasValue
        ''' throws.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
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
        ''' PostedUser and PostedDate are independent of EntryUser/EntryDate and
        ''' UpdateUser/UpdateDate. No setter here fills any of them from the others.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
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
        ''' Order 17 is the last slot of the header. A property added after it needs Order 18.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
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
    Partial Public Class T_ProductionDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' The only non-nullable value field in these classes, so it is always written. An unset ID
        ''' appears as 0, and an ID element missing on read also leaves 0.
        ''' </summary>
        Private idField As Integer
        
        Private prodNoField As String
        
        Private itemIDSourceField As String
        
        Private itemNameSourceField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' BaseQty and Qty are stored side by side with no arithmetic between them. Neither is
        ''' derived from the other in this class.
        ''' </summary>
        Private baseQtyField As System.Nullable(Of Double)
        
        Private qtyField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' SLocID and ExpireDate sit at Orders 9 and 10, after ExportedFileNo and UploadDateTime.
        ''' Unlike the other three entity records, a detail line therefore ends with these two
        ''' instead of the upload pair.
        ''' </summary>
        Private sLocIDField As String
        
        Private expireDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Without Nullable or IsNullable, an ID of 0 is written as 0 and cannot be told apart from
        ''' one that was never assigned.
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
        
        ''' <summary>
        ''' Nothing here enforces that this ProdNo matches the header of the ProductionData that
        ''' holds the line.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ProdNo() As String
            Get
                Return Me.prodNoField
            End Get
            Set
                Me.prodNoField = value
                Me.RaisePropertyChanged("ProdNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ItemIDSource() As String
            Get
                Return Me.itemIDSourceField
            End Get
            Set
                Me.itemIDSourceField = value
                Me.RaisePropertyChanged("ItemIDSource")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ItemNameSource() As String
            Get
                Return Me.itemNameSourceField
            End Get
            Set
                Me.itemNameSourceField = value
                Me.RaisePropertyChanged("ItemNameSource")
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
        ''' A nullable Double that accepts any value. An unset BaseQty travels as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property BaseQty() As System.Nullable(Of Double)
            Get
                Return Me.baseQtyField
            End Get
            Set
                Me.baseQtyField = value
                Me.RaisePropertyChanged("BaseQty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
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
        ''' A plain string written only when not Nothing, because it has no IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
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
        ''' Order 10 makes this the final element of a detail line. An unset ExpireDate is written
        ''' as nil rather than dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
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
    ''' Outer wrapper for several ProductionData entries, each a header plus its details. The XML
    ''' nests as a production wrapper, then one ProductionData element per entry, each holding a
    ''' header element and a details wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProductionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing omits the production wrapper entirely, while a zero-length array writes an empty
        ''' one. An entry that is itself Nothing is written as an element marked nil.
        ''' </summary>
        Private productionField() As ProductionData
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Only assigning a new array raises a notification. Changes inside an entry's header or
        ''' details raise notifications on those objects instead.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property production() As ProductionData()
            Get
                Return Me.productionField
            End Get
            Set
                Me.productionField = value
                Me.RaisePropertyChanged("production")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared separately in each wrapper class because none of them shares a base class with
        ''' a raiser. With no subscribers, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
