' Defines the types that carry request, transfer and waste records as XML: the list wrappers
' TransferList and PBList, the header-plus-details pairs PBData and WasteData, and the record
' classes T_PermintaanBarang, T_PermintaanBarangDetail and T_Waste. Data nests downward: a PBList
' holds PBData items, and each PBData holds one T_PermintaanBarang header and an array of
' T_PermintaanBarangDetail rows. WasteData pairs one T_Waste header with T_WasteDetail rows in the
' same way. Every property setter stores the new value first and then calls RaisePropertyChanged
' with the property's name. The Order values on the serialization attributes fix the XML element
' sequence, so declaration order is part of the format.
Namespace ServiceImEx
    
    ''' <summary>
    ''' Wraps a single array of TransferData so that the whole set can be serialized as one XML
    ''' element. Its XmlType namespace makes the serializer qualify the element names with that
    ''' namespace, so a reader must use the same namespace or it will not match the elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class TransferList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for transfer. Nothing in this class allocates it, so a new TransferList
        ''' holds Nothing here until the setter or the deserializer assigns an array.
        ''' </summary>
        Private transferField() As TransferData
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named transfer with one child element per item. Once
        ''' one member carries an explicit Order, XmlSerializer requires every serialized member of
        ''' the class to carry one, so a property added to this class needs its own Order value as
        ''' well.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property transfer() As TransferData()
            Get
                Return Me.transferField
            End Get
            Set
                ' The reference is stored as given rather than copied. A caller that later edits
                ' the array's elements changes this object's data without any notification,
                ' because only reassigning the property raises PropertyChanged.
                Me.transferField = value
                ' Raised after the assignment so that a handler reading transfer already sees the
                ' new array. There is no equality check, so assigning the same array again still
                ' notifies.
                Me.RaisePropertyChanged("transfer")
            End Set
        End Property
        
        ''' <summary>
        ''' Public event that satisfies INotifyPropertyChanged; binding code subscribes here to
        ''' learn which property was reassigned.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds the event arguments from the name passed in, and the setters pass literal
        ''' strings. Renaming a property without changing its string leaves listeners watching a
        ''' name that is never raised. When no handler is attached, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups one T_PermintaanBarang header with its T_PermintaanBarangDetail rows so that both
    ''' serialize together, with the header first (Order 0) and then the details (Order 1).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PBData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Single header record. It can be Nothing, and nothing here checks that its PBNo matches
        ''' the PBNo of the detail rows.
        ''' </summary>
        Private headerField As T_PermintaanBarang
        
        ''' <summary>
        ''' Detail rows for the header. The array may be Nothing, empty or longer, and the code
        ''' places no limit on its length.
        ''' </summary>
        Private detailsField() As T_PermintaanBarangDetail
        
        ''' <summary>
        ''' XmlElement writes the header as one child element. Because Order is 0, it precedes
        ''' details in the output, and a reader that expects the same sequence depends on that
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_PermintaanBarang
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' Notification fires only when the header object is replaced; changes made to
                ' properties of the existing header go through that header's own
                ' RaisePropertyChanged and are not relayed here.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a details wrapper element containing one element per
        ''' T_PermintaanBarangDetail, placed after header because of Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_PermintaanBarangDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                ' Stores the caller's array reference directly, as the header setter does, so
                ' later edits to the elements are shared with the caller.
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Same event contract as TransferList; subscribers receive the strings "header" or
        ''' "details".
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter above passes its own property name here, so the name listeners see comes
        ''' from those literal strings.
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
    Partial Public Class T_PermintaanBarang
        Inherits EntityObject
        
        ''' <summary>
        ''' Header record fields. None has an initializer, so strings start as Nothing and each
        ''' Nullable starts with no value until it is set or read from XML. The class neither
        ''' declares RaisePropertyChanged nor implements the event itself, so the setters rely on a
        ''' member that EntityObject or another part of this partial class must supply.
        ''' </summary>
        Private pBNoField As String
        
        ''' <summary>
        ''' Nullable so that a missing date can be told apart from a real one; because PBDate is
        ''' marked IsNullable, a value of Nothing is written as an explicit nil element instead of
        ''' being left out.
        ''' </summary>
        Private pBDateField As System.Nullable(Of Date)
        
        Private fromBranchIDField As String
        
        Private fromBranchNameField As String
        
        Private toBranchIDField As String
        
        Private toBranchNameField As String
        
        ''' <summary>
        ''' Total is stored as entered. No code here sums the detail Qty values into it, so keeping
        ''' the two consistent is up to the caller.
        ''' </summary>
        Private totalField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        Private transNoField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Integer here, but the matching StsPosted in T_Waste is Short. Copying a value such as
        ''' 40000 across would overflow Short's range of -32768 to 32767.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Integer)
        
        Private expireDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Order 0 puts PBNo first. The Order values run 0 to 18 in declaration order, and
        ''' inserting a field in the middle means renumbering the ones after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PBNo() As String
            Get
                Return Me.pBNoField
            End Get
            Set
                Me.pBNoField = value
                ' RaisePropertyChanged is resolved from the base class or from another part of
                ' this partial class, since the part shown here does not declare it.
                Me.RaisePropertyChanged("PBNo")
            End Set
        End Property
        
        ''' <summary>
        ''' For a Nullable property with IsNullable true, XmlSerializer writes an xsi:nil element
        ''' when the value is Nothing, and reads such an element back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property PBDate() As System.Nullable(Of Date)
            Get
                Return Me.pBDateField
            End Get
            Set
                Me.pBDateField = value
                Me.RaisePropertyChanged("PBDate")
            End Set
        End Property
        
        ''' <summary>
        ''' String properties here omit IsNullable, so a Nothing string is left out of the XML
        ''' entirely rather than written as nil, and a missing element reads back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FromBranchID() As String
            Get
                Return Me.fromBranchIDField
            End Get
            Set
                Me.fromBranchIDField = value
                Me.RaisePropertyChanged("FromBranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property FromBranchName() As String
            Get
                Return Me.fromBranchNameField
            End Get
            Set
                Me.fromBranchNameField = value
                Me.RaisePropertyChanged("FromBranchName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ToBranchID() As String
            Get
                Return Me.toBranchIDField
            End Get
            Set
                Me.toBranchIDField = value
                Me.RaisePropertyChanged("ToBranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ToBranchName() As String
            Get
                Return Me.toBranchNameField
            End Get
            Set
                Me.toBranchNameField = value
                Me.RaisePropertyChanged("ToBranchName")
            End Set
        End Property
        
        ''' <summary>
        ''' Double with IsNullable, so an unset total goes out as nil rather than as 0; a reader
        ''' must handle a missing value here, not only zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Total() As System.Nullable(Of Double)
            Get
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
                Me.RaisePropertyChanged("Total")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property TransNo() As String
            Get
                Return Me.transNoField
            End Get
            Set
                Me.transNoField = value
                Me.RaisePropertyChanged("TransNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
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
        ''' Stored as received. No code in this class interprets or range-checks the status value,
        ''' so any Integer is accepted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property StsPosted() As System.Nullable(Of Integer)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        ''' <summary>
        ''' ExpireDate follows the same nil handling as the other Nullable dates.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property ExpireDate() As System.Nullable(Of Date)
            Get
                Return Me.expireDateField
            End Get
            Set
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Shared with the detail class under the same name, but nothing here keeps the header
        ''' value and the detail values in sync.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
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
        ''' The last element in sequence (Order 18). A property added after it would need Order 19
        ''' to keep the numbering consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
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
    Partial Public Class T_PermintaanBarangDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' Detail row fields. Unlike the header, several are plain value types (ID, SOH, AvgDay,
        ''' LeadTime, SCD), so they default to 0 and can never be absent.
        ''' </summary>
        Private idField As Integer
        
        Private pBNoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        ''' <summary>
        ''' Qty is the only Nullable numeric in this class, so it is the only quantity that can be
        ''' unset as opposed to zero.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Plain Double without IsNullable, so the serializer always writes this element, giving 0
        ''' when it was never set.
        ''' </summary>
        Private sOHField As Double
        
        Private avgDayField As Double
        
        Private leadTimeField As Double
        
        Private sCDField As Double
        
        ''' <summary>
        ''' Integer ID is always written. A new row that has not been given an ID goes out as 0, so
        ''' 0 cannot be told apart from an unassigned row by this value alone.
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
        ''' Holds the PB number a row belongs to. The code does not enforce a match with the
        ''' header's PBNo, so whoever builds PBData must set both.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PBNo() As String
            Get
                Return Me.pBNoField
            End Get
            Set
                Me.pBNoField = value
                Me.RaisePropertyChanged("PBNo")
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
        
        ''' <summary>
        ''' An unset Qty is written as nil, while a Qty of 0 is written as 0; code that totals rows
        ''' has to treat the nil case itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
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
        ''' SOH, AvgDay, LeadTime and SCD (Orders 7 to 10) come after UploadDateTime. These four are
        ''' stored as given, and none of them is computed from the others in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property SOH() As Double
            Get
                Return Me.sOHField
            End Get
            Set
                Me.sOHField = value
                Me.RaisePropertyChanged("SOH")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property AvgDay() As Double
            Get
                Return Me.avgDayField
            End Get
            Set
                Me.avgDayField = value
                Me.RaisePropertyChanged("AvgDay")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property LeadTime() As Double
            Get
                Return Me.leadTimeField
            End Get
            Set
                Me.leadTimeField = value
                Me.RaisePropertyChanged("LeadTime")
            End Set
        End Property
        
        ''' <summary>
        ''' SCD is the final element (Order 10). Like the other plain Doubles, it is always
        ''' serialized and reads back as 0 when the element is missing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property SCD() As Double
            Get
                Return Me.sCDField
            End Get
            Set
                Me.sCDField = value
                Me.RaisePropertyChanged("SCD")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level list of PBData, each carrying a header and its details. Its shape matches
    ''' TransferList, with the array under the wrapper element pb.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PBList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' No initializer, so pb is Nothing until it is assigned; code that loops over pb must
        ''' check for Nothing.
        ''' </summary>
        Private pbField() As PBData
        
        ''' <summary>
        ''' Each PBData in the array is written as a child element of pb, in array order, with its
        ''' own header and details inside it.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pb() As PBData()
            Get
                Return Me.pbField
            End Get
            Set
                Me.pbField = value
                ' Notifies only when the array reference is replaced, not when items inside it
                ' change.
                Me.RaisePropertyChanged("pb")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Counterpart of PBData for T_Waste, pairing one header with its T_WasteDetail rows, header
    ''' first by Order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WasteData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Single T_Waste header. It may be Nothing, and nothing here checks it against the
        ''' details.
        ''' </summary>
        Private headerField As T_Waste
        
        ''' <summary>
        ''' Detail rows for the header; the array may be Nothing or empty, and it is stored by
        ''' reference.
        ''' </summary>
        Private detailsField() As T_WasteDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Waste
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a details wrapper element after header; the elements use T_WasteDetail's
        ''' own member order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_WasteDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class T_Waste
        Inherits EntityObject
        
        ''' <summary>
        ''' Fields for the T_Waste record. Strings start as Nothing and Nullable fields start with
        ''' no value. As in T_PermintaanBarang, the setters call a RaisePropertyChanged that this
        ''' partial class part does not declare.
        ''' </summary>
        Private wasteNoField As String
        
        Private wasteDateField As System.Nullable(Of Date)
        
        Private branchIDField As String
        
        Private branchNameField As String
        
        Private totalField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' Short here, while T_PermintaanBarang.StsPosted is Integer, so code shared between the
        ''' two must convert between the types, and a value above 32767 will not fit.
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
        ''' StsApprove, ApproveUser and ApproveDate exist only on this record. Like StsPosted they
        ''' are stored as given, with no checking here that ApproveDate is set when StsApprove is.
        ''' </summary>
        Private stsApproveField As System.Nullable(Of Short)
        
        Private approveUserField As String
        
        Private approveDateField As System.Nullable(Of Date)
        
        Private sLocIDField As String
        
        ''' <summary>
        ''' Order 0 puts WasteNo first; the sequence runs 0 to 18 and must stay contiguous when
        ''' fields are added.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property WasteNo() As String
            Get
                Return Me.wasteNoField
            End Get
            Set
                Me.wasteNoField = value
                Me.RaisePropertyChanged("WasteNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property WasteDate() As System.Nullable(Of Date)
            Get
                Return Me.wasteDateField
            End Get
            Set
                Me.wasteDateField = value
                Me.RaisePropertyChanged("WasteDate")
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property Total() As System.Nullable(Of Double)
            Get
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
                Me.RaisePropertyChanged("Total")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' IsNullable marks this Short so that an unset status is written as nil and reads back as
        ''' Nothing instead of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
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
        ''' Follows the same nil handling as StsPosted; Nothing means the status was never set, not
        ''' that it is zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property StsApprove() As System.Nullable(Of Short)
            Get
                Return Me.stsApproveField
            End Get
            Set
                Me.stsApproveField = value
                Me.RaisePropertyChanged("StsApprove")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ApproveUser() As String
            Get
                Return Me.approveUserField
            End Get
            Set
                Me.approveUserField = value
                Me.RaisePropertyChanged("ApproveUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=17)>  _
        Public Property ApproveDate() As System.Nullable(Of Date)
            Get
                Return Me.approveDateField
            End Get
            Set
                Me.approveDateField = value
                Me.RaisePropertyChanged("ApproveDate")
            End Set
        End Property
        
        ''' <summary>
        ''' SLocID is the last element (Order 18). It is a String without IsNullable, so a Nothing
        ''' value is left out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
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
    
End Namespace
