Namespace ServiceImEx

    ''' <summary>
    ''' This is a supplier record as exchanged with the service. XML element names follow the
    ''' property names exactly as spelled, so renaming any property changes the document.
    ''' </summary>
    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Class M_Supplier
        Inherits EntityObject
        
        ''' <summary>
        ''' The fields hold the values directly. Writing one from inside the class bypasses the
        ''' change notification its property raises.
        ''' </summary>
        Private supplierIdField As String
        
        ''' <summary>
        ''' Like every String field here, supplierNameField starts as Nothing, so a newly
        ''' constructed record leaves the SupplierName element out of the document until a value is
        ''' assigned.
        ''' </summary>
        Private supplierNameField As String
        
        ''' <summary>
        ''' Nullable date fields start with no value, so a new record writes RegisterDate and
        ''' ContractDate as nil elements rather than leaving them out.
        ''' </summary>
        Private registerDateField As System.Nullable(Of Date)
        
        Private contractDateField As System.Nullable(Of Date)
        
        Private pICNameField As String
        
        Private addressField As String
        
        Private phone1Field As String
        
        Private phone2Field As String
        
        Private fax1Field As String
        
        Private fax2Field As String
        
        Private subRegionIDField As String
        
        Private email1Field As String
        
        Private email2Field As String
        
        Private email3Field As String
        
        Private nPWPNoField As String
        
        Private nPWPNameField As String
        
        Private nPWPAddressField As String
        
        ''' <summary>
        ''' The three Double? fields, termOfPaymentField, pPNField and discountField, are stored
        ''' exactly as assigned, with no range or sign check anywhere in this class, so a negative
        ''' or fractional value is written as given.
        ''' </summary>
        Private termOfPaymentField As System.Nullable(Of Double)
        
        Private noRekeningField As String
        
        Private pPNField As System.Nullable(Of Double)
        
        Private discountField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' activeField is the only Integer? field, and its initial no-value state is what goes out
        ''' as a nil Active element when the property is never set.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private bankIdField As String
        
        ''' <summary>
        ''' namaRekeningField backs the property with the highest Order, so its value is always
        ''' written as the last element of the record.
        ''' </summary>
        Private namaRekeningField As String
        
        ''' <summary>
        ''' Orders run from 0 through 28 with no gaps. Inserting a member in the middle means
        ''' renumbering those after it, which moves their elements in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SupplierId() As String
            Get
                ' Getters return the stored field unchanged, with no defaulting, so reading an
                ' unset String property yields Nothing rather than an empty string.
                Return Me.supplierIdField
            End Get
            Set
                Me.supplierIdField = value
                ' Each setter raises after the field is stored, so a handler reading SupplierId
                ' already sees the new value. The name passed must stay equal to the property name
                ' or listeners miss it.
                Me.RaisePropertyChanged("SupplierId")
            End Set
        End Property
        
        ''' <summary>
        ''' When XmlSerializer reads a document, it assigns each property through its public setter,
        ''' so deserializing one record raises PropertyChanged once for each element present in the
        ''' input.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SupplierName() As String
            Get
                Return Me.supplierNameField
            End Get
            Set
                Me.supplierNameField = value
                ' The setter does not compare old and new values, so assigning SupplierName the
                ' value it already holds still raises the notification.
                Me.RaisePropertyChanged("SupplierName")
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable makes a Nothing date appear as an xsi:nil element instead of being dropped,
        ''' so the receiver still sees the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property RegisterDate() As System.Nullable(Of Date)
            Get
                Return Me.registerDateField
            End Get
            Set
                ' The Date is stored with its Kind untouched, and the serializer writes a Utc
                ' value with a Z suffix, a Local value with its offset and an Unspecified value
                ' with neither, so the same moment can look different in the output.
                Me.registerDateField = value
                Me.RaisePropertyChanged("RegisterDate")
            End Set
        End Property
        
        ''' <summary>
        ''' On a freshly read record, a nil ContractDate element and a missing one both leave the
        ''' property with no value, so a reader cannot tell those two cases apart afterwards.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property ContractDate() As System.Nullable(Of Date)
            Get
                Return Me.contractDateField
            End Get
            Set
                Me.contractDateField = value
                Me.RaisePropertyChanged("ContractDate")
            End Set
        End Property
        
        ''' <summary>
        ''' String members lack IsNullable, so Nothing omits the element while an empty string
        ''' writes an empty one. The receiver can tell the two apart.
        ''' </summary>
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
        
        ''' <summary>
        ''' Address is stored and written without trimming or any length limit.
        ''' </summary>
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
        
        ''' <summary>
        ''' Phone1 and Phone2, like Fax1 and Fax2 and Email1 through Email3, are independent
        ''' numbered slots, and nothing here shifts a value into an empty earlier slot or rejects
        ''' the same value in two slots.
        ''' </summary>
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
        Public Property Fax1() As String
            Get
                Return Me.fax1Field
            End Get
            Set
                Me.fax1Field = value
                Me.RaisePropertyChanged("Fax1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Fax2() As String
            Get
                Return Me.fax2Field
            End Get
            Set
                Me.fax2Field = value
                Me.RaisePropertyChanged("Fax2")
            End Set
        End Property
        
        ''' <summary>
        ''' SubRegionID is free text that this class never matches against any list, so any string
        ''' assigned reaches the service unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property SubRegionID() As String
            Get
                Return Me.subRegionIDField
            End Get
            Set
                Me.subRegionIDField = value
                Me.RaisePropertyChanged("SubRegionID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Email1() As String
            Get
                Return Me.email1Field
            End Get
            Set
                Me.email1Field = value
                Me.RaisePropertyChanged("Email1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Email2() As String
            Get
                Return Me.email2Field
            End Get
            Set
                Me.email2Field = value
                Me.RaisePropertyChanged("Email2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Email3() As String
            Get
                Return Me.email3Field
            End Get
            Set
                Me.email3Field = value
                Me.RaisePropertyChanged("Email3")
            End Set
        End Property
        
        ''' <summary>
        ''' NPWPNo, NPWPName and NPWPAddress hold the consecutive Orders 14 to 16, so they are
        ''' always written next to each other in that sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property NPWPNo() As String
            Get
                Return Me.nPWPNoField
            End Get
            Set
                Me.nPWPNoField = value
                Me.RaisePropertyChanged("NPWPNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property NPWPName() As String
            Get
                Return Me.nPWPNameField
            End Get
            Set
                Me.nPWPNameField = value
                Me.RaisePropertyChanged("NPWPName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property NPWPAddress() As String
            Get
                Return Me.nPWPAddressField
            End Get
            Set
                Me.nPWPAddressField = value
                Me.RaisePropertyChanged("NPWPAddress")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing is sent as a nil element, not as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property TermOfPayment() As System.Nullable(Of Double)
            Get
                Return Me.termOfPaymentField
            End Get
            Set
                ' TermOfPayment is a Double, not an Integer, so a value such as 30.5 is kept and
                ' written with its fraction.
                Me.termOfPaymentField = value
                Me.RaisePropertyChanged("TermOfPayment")
            End Set
        End Property
        
        ''' <summary>
        ''' At Order 18, NoRekening is emitted between TermOfPayment and PPN, away from BankId and
        ''' NamaRekening, which come last.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property NoRekening() As String
            Get
                Return Me.noRekeningField
            End Get
            Set
                Me.noRekeningField = value
                Me.RaisePropertyChanged("NoRekening")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes a Double in culture-invariant form, so a PPN of 10.5 appears as
        ''' 10.5 whatever the machine's regional settings are.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=19)>  _
        Public Property PPN() As System.Nullable(Of Double)
            Get
                Return Me.pPNField
            End Get
            Set
                Me.pPNField = value
                Me.RaisePropertyChanged("PPN")
            End Set
        End Property
        
        ''' <summary>
        ''' Discount behaves like PPN, so no value sends a nil element while 0 sends a literal 0,
        ''' and the receiver sees these as different inputs.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property Discount() As System.Nullable(Of Double)
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
                Me.RaisePropertyChanged("Discount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                ' Remark has no length limit here, and an empty string still produces an empty
                ' element, unlike Nothing.
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        ''' <summary>
        ''' Active is an Integer? rather than a Boolean. Nothing is sent as nil, and any integer is
        ''' passed through unchecked.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                ' Because Active is nullable, a caller test such as Active = 1 evaluates to
                ' Nothing when no value is set, and an If statement then takes the false branch.
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
        
        ''' <summary>
        ''' EntryUser and UpdateUser are plain strings with no link to the dates beside them, so
        ''' setting a user does not touch EntryDate or UpdateDate.
        ''' </summary>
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
        ''' EntryDate and UpdateDate are never filled in here. Whatever the caller assigns,
        ''' including Nothing, is what gets sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                ' The getter never substitutes the current time, so an EntryDate that was never
                ' assigned reads back with no value and serializes as nil.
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
                ' UpdateDate is not compared with EntryDate, so an UpdateDate earlier than
                ' EntryDate is stored and sent as given.
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Once any member declares Order, XmlSerializer requires every serialized member of the
        ''' type to declare one, so adding a property here without an Order makes building the
        ''' serializer for this type throw.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property BankId() As String
            Get
                Return Me.bankIdField
            End Get
            Set
                ' BankId is held as text and is not checked against NoRekening or NamaRekening, so
                ' the three can be set independently and in any order.
                Me.bankIdField = value
                Me.RaisePropertyChanged("BankId")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the highest Order, so a member added after it takes 29.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property NamaRekening() As String
            Get
                Return Me.namaRekeningField
            End Get
            Set
                ' Because the field is assigned before RaisePropertyChanged runs, the new value is
                ' already stored even if that call fails.
                Me.namaRekeningField = value
                Me.RaisePropertyChanged("NamaRekening")
            End Set
        End Property
    End Class

End Namespace
