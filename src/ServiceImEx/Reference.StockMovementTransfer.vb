' Defines the data shapes that carry stock movements and branch transfers as XML: a stock movement
' row, a transfer header, transfer detail lines, and two containers that group them. TransferData
' pairs one T_Transfer header with its array of T_TransferDetail lines, while ReceiveList carries
' only an array of T_Transfer headers. Every property is a plain field accessor whose setter
' stores the value and then raises a property-changed notification. Derived entity types raise it
' through the base EntityObject type, and the two containers raise it through their own
' INotifyPropertyChanged event. XmlSerializer reads and writes the public properties in the
' sequence fixed by each Order value, so property names, types and orders together make up the XML
' contract.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Holds one stock movement row as thirty independent values, serialized as XML elements in the
    ''' namespace given by XmlTypeAttribute; a peer using another namespace will not match these
    ''' elements. SerializableAttribute lets formatter-based serialization copy the private fields,
    ''' so renaming a field changes that format even though XmlSerializer only sees the public
    ''' properties. No member here computes one value from another, so every consistency rule
    ''' between quantities, costs and dates is up to the code that fills the object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class R_StockMovement
        Inherits EntityObject
        
        ''' <summary>
        ''' Plain Integer, not nullable, so it is always written. For example, an unset instance
        ''' serializes as a StockMovementID element with 0, and a document missing the element
        ''' deserializes to 0 as well.
        ''' </summary>
        Private stockMovementIDField As Integer
        
        ''' <summary>
        ''' String fields carry no IsNullable flag, so a Nothing value is left out of the XML
        ''' entirely rather than written as a nil element.
        ''' </summary>
        Private transactionNoField As String
        
        ''' <summary>
        ''' Nullable dates pair with IsNullable true on their properties, so Nothing is written as
        ''' an empty element marked xsi:nil instead of being omitted.
        ''' </summary>
        Private transactionDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Kept apart from transactionDateField; setting one never changes the other, so callers
        ''' that need both must assign both.
        ''' </summary>
        Private transactionDateTimeField As System.Nullable(Of Date)
        
        Private documentDateField As System.Nullable(Of Date)
        
        Private transactionTypeField As String
        
        Private branchIDField As String
        
        Private branchNameField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        ''' <summary>
        ''' The before, change and after quantities are three separate fields. Nothing here keeps
        ''' QtyAfter equal to QtyBefore plus Qty.
        ''' </summary>
        Private qtyBeforeField As System.Nullable(Of Double)
        
        Private qtyField As System.Nullable(Of Double)
        
        Private qtyAfterField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' The cost triple follows the same pattern as the quantity triple: each value is stored as
        ''' given, with no arithmetic linking them.
        ''' </summary>
        Private cOGSBeforeField As System.Nullable(Of Double)
        
        Private cOGSField As System.Nullable(Of Double)
        
        Private cOGSAfterField As System.Nullable(Of Double)
        
        Private salesPriceField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' A Nullable Short, so Nothing, 0 and any other number are three distinct states; code
        ''' reading it must handle the Nothing case before comparing.
        ''' </summary>
        Private postedField As System.Nullable(Of Short)
        
        Private postedUserField As String
        
        Private postedDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' QtyLock and QtyAvailable are independent of Qty and QtyAfter; updating one quantity does
        ''' not recompute the others.
        ''' </summary>
        Private qtyLockField As System.Nullable(Of Double)
        
        Private qtyAvailableField As System.Nullable(Of Double)
        
        Private bOMField As System.Nullable(Of Short)
        
        ''' <summary>
        ''' The document-side quantity, unit and cost are stored next to Qty and COGS with no
        ''' conversion between them, so both sets must be filled separately.
        ''' </summary>
        Private qtyDocField As System.Nullable(Of Double)
        
        Private uOMDocField As String
        
        Private cOGSDocField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' ExportedFileNo and UploadDateTime are plain values; nothing in this type sets them on
        ''' export or upload.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Last field, matching the property with Order 29; any new property must take an Order
        ''' above 29 so the element sequence stays unique.
        ''' </summary>
        Private sLocIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property StockMovementID() As Integer
            Get
                ' Getters return the stored field directly; StockMovementID has Order 0, so it is
                ' the first child element written.
                Return Me.stockMovementIDField
            End Get
            Set
                Me.stockMovementIDField = value
                ' The literal name must match the property name exactly, since listeners compare
                ' by this string. Renaming the property without updating it leaves listeners
                ' watching the old name. The notification fires on every assignment, even when the
                ' value is unchanged.
                Me.RaisePropertyChanged("StockMovementID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TransactionNo() As String
            Get
                ' Returns the stored reference. A Nothing value here makes the TransactionNo
                ' element disappear from the serialized output.
                Return Me.transactionNoField
            End Get
            Set
                Me.transactionNoField = value
                Me.RaisePropertyChanged("TransactionNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property TransactionDate() As System.Nullable(Of Date)
            Get
                ' Example: with TransactionDate set to Nothing, the output holds a TransactionDate
                ' element with xsi:nil set to true; on reading, that nil element yields Nothing
                ' again.
                Return Me.transactionDateField
            End Get
            Set
                Me.transactionDateField = value
                Me.RaisePropertyChanged("TransactionDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property TransactionDateTime() As System.Nullable(Of Date)
            Get
                Return Me.transactionDateTimeField
            End Get
            Set
                ' Only this field changes; TransactionDate and DocumentDate keep their previous
                ' values.
                Me.transactionDateTimeField = value
                Me.RaisePropertyChanged("TransactionDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property DocumentDate() As System.Nullable(Of Date)
            Get
                Return Me.documentDateField
            End Get
            Set
                Me.documentDateField = value
                Me.RaisePropertyChanged("DocumentDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TransactionType() As String
            Get
                ' The type code is stored verbatim, with no check against a fixed set of values.
                Return Me.transactionTypeField
            End Get
            Set
                Me.transactionTypeField = value
                Me.RaisePropertyChanged("TransactionType")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property QtyBefore() As System.Nullable(Of Double)
            Get
                Return Me.qtyBeforeField
            End Get
            Set
                Me.qtyBeforeField = value
                Me.RaisePropertyChanged("QtyBefore")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property Qty() As System.Nullable(Of Double)
            Get
                ' Qty is returned as stored; it may be Nothing, so callers should use HasValue or
                ' GetValueOrDefault before doing arithmetic.
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property QtyAfter() As System.Nullable(Of Double)
            Get
                Return Me.qtyAfterField
            End Get
            Set
                ' Not derived: with QtyBefore 10 and Qty 5, QtyAfter still holds whatever was last
                ' assigned, not 15, unless the caller sets it.
                Me.qtyAfterField = value
                Me.RaisePropertyChanged("QtyAfter")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property COGSBefore() As System.Nullable(Of Double)
            Get
                Return Me.cOGSBeforeField
            End Get
            Set
                Me.cOGSBeforeField = value
                Me.RaisePropertyChanged("COGSBefore")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property COGS() As System.Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property COGSAfter() As System.Nullable(Of Double)
            Get
                Return Me.cOGSAfterField
            End Get
            Set
                Me.cOGSAfterField = value
                Me.RaisePropertyChanged("COGSAfter")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property SalesPrice() As System.Nullable(Of Double)
            Get
                Return Me.salesPriceField
            End Get
            Set
                Me.salesPriceField = value
                Me.RaisePropertyChanged("SalesPrice")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property Posted() As System.Nullable(Of Short)
            Get
                Return Me.postedField
            End Get
            Set
                ' Stores the flag as given; Nothing is serialized as a nil element, which differs
                ' from an explicit 0.
                Me.postedField = value
                Me.RaisePropertyChanged("Posted")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property PostedDateTime() As System.Nullable(Of Date)
            Get
                Return Me.postedDateTimeField
            End Get
            Set
                Me.postedDateTimeField = value
                Me.RaisePropertyChanged("PostedDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property QtyLock() As System.Nullable(Of Double)
            Get
                Return Me.qtyLockField
            End Get
            Set
                Me.qtyLockField = value
                Me.RaisePropertyChanged("QtyLock")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property QtyAvailable() As System.Nullable(Of Double)
            Get
                Return Me.qtyAvailableField
            End Get
            Set
                Me.qtyAvailableField = value
                Me.RaisePropertyChanged("QtyAvailable")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=23)>  _
        Public Property BOM() As System.Nullable(Of Short)
            Get
                ' BOM is a Nullable Short flag like Posted, and it is stored and serialized the
                ' same way.
                Return Me.bOMField
            End Get
            Set
                Me.bOMField = value
                Me.RaisePropertyChanged("BOM")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property QtyDoc() As System.Nullable(Of Double)
            Get
                Return Me.qtyDocField
            End Get
            Set
                Me.qtyDocField = value
                Me.RaisePropertyChanged("QtyDoc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property UOMDoc() As String
            Get
                Return Me.uOMDocField
            End Get
            Set
                ' A Nothing unit drops the UOMDoc element from the output, while a Nothing QtyDoc
                ' or COGSDoc is written as nil, because only the nullable value types carry
                ' IsNullable.
                Me.uOMDocField = value
                Me.RaisePropertyChanged("UOMDoc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
        Public Property COGSDoc() As System.Nullable(Of Double)
            Get
                Return Me.cOGSDocField
            End Get
            Set
                Me.cOGSDocField = value
                Me.RaisePropertyChanged("COGSDoc")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=28)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set
                ' SLocID holds the highest Order, 29, so it is written last; XmlSerializer throws
                ' InvalidOperationException when it builds a serializer for a type where some
                ' properties have an Order and another public property has none.
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a list of transfer headers under one element. Unlike the entity types, it implements
    ''' INotifyPropertyChanged itself instead of inheriting a base that does.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReceiveList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the array reference as assigned. A Nothing array serializes with the receive
        ''' element left out, while an empty array gives an empty receive element.
        ''' </summary>
        Private receiveField() As T_Transfer
        
        ''' <summary>
        ''' XmlArrayAttribute makes receive a wrapper element whose children are named after the
        ''' item type, T_Transfer, because no item name is given. Renaming the property renames the
        ''' wrapper on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property receive() As T_Transfer()
            Get
                ' Returns the same array the caller stored, so changing an element in place, or an
                ' element's properties, raises no notification on this container.
                Return Me.receiveField
            End Get
            Set
                Me.receiveField = value
                ' Fires only when the whole array is replaced; callers that add or remove headers
                ' must assign a new array to notify listeners.
                Me.RaisePropertyChanged("receive")
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden PropertyChangedEvent delegate field, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises PropertyChanged for the given name and does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local first. Delegates are immutable, so a handler
            ' removed on another thread between the check and the call cannot turn this copy into
            ' Nothing.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Reads as Not (propertyChanged Is Nothing), because Not binds more loosely than Is;
            ' the body runs only when at least one handler is attached.
            If (Not (propertyChanged) Is Nothing) Then
                ' Passes Me as the sender, so a handler shared by several containers can tell
                ' which one changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one transfer header: the Kirim and Terima branches, delivery details, audit users and
    ''' dates, status flags and export markers. Like R_StockMovement, each property stores and
    ''' notifies without touching any other field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class T_Transfer
        Inherits EntityObject
        
        ''' <summary>
        ''' TransNo is the key that the detail lines repeat in their own TransNo; this type holds no
        ''' reference to its lines.
        ''' </summary>
        Private transNoField As String
        
        Private transDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The Kirim and Terima branch IDs are separate strings; nothing checks that they differ or
        ''' that they are filled.
        ''' </summary>
        Private branchIDKirimField As String
        
        Private branchNameKirimField As String
        
        Private deliveryByField As String
        
        Private vehicleNoField As String
        
        ''' <summary>
        ''' Amount is stored as given; it is not summed from any T_TransferDetail SubTotal values.
        ''' </summary>
        Private amountField As System.Nullable(Of Double)
        
        Private remarkField As String
        
        ''' <summary>
        ''' TransTerimaDate is independent of TransDate; no ordering between the two dates is
        ''' enforced.
        ''' </summary>
        Private transTerimaDateField As System.Nullable(Of Date)
        
        Private branchIDTerimaField As String
        
        Private branchNameTerimaField As String
        
        Private receiveByField As String
        
        ''' <summary>
        ''' The entry and update user and date pairs are plain values; nothing here stamps them when
        ''' a property changes.
        ''' </summary>
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' StsPosted, StsApprove and StsCancel are three separate nullable flags. Nothing prevents
        ''' several of them from being set at once.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' ExportedFileNo, ExportedFileNo2 and ExportedRcvFileNo are three distinct slots; each one
        ''' is written and read under its own element name.
        ''' </summary>
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private stsApproveField As System.Nullable(Of Short)
        
        Private stsCancelField As System.Nullable(Of Short)
        
        Private approveUserField As String
        
        Private approveDateField As System.Nullable(Of Date)
        
        Private cancelUserField As String
        
        Private cancelDateField As System.Nullable(Of Date)
        
        Private exportedFileNo2Field As String
        
        Private exportedRcvFileNoField As String
        
        ''' <summary>
        ''' ImportedRcvDateTime is a nullable date, so when it is unset it appears as a nil element
        ''' rather than being dropped.
        ''' </summary>
        Private importedRcvDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' PBNo is an ordinary string; a Nothing value omits the element.
        ''' </summary>
        Private pBNoField As String
        
        Private sLocIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TransNo() As String
            Get
                ' TransNo has Order 0, so it is the first child of every serialized header.
                Return Me.transNoField
            End Get
            Set
                Me.transNoField = value
                ' The name string must stay in step with the property name for listeners that
                ' filter by name.
                Me.RaisePropertyChanged("TransNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property TransDate() As System.Nullable(Of Date)
            Get
                Return Me.transDateField
            End Get
            Set
                Me.transDateField = value
                Me.RaisePropertyChanged("TransDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchIDKirim() As String
            Get
                Return Me.branchIDKirimField
            End Get
            Set
                Me.branchIDKirimField = value
                Me.RaisePropertyChanged("BranchIDKirim")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BranchNameKirim() As String
            Get
                Return Me.branchNameKirimField
            End Get
            Set
                Me.branchNameKirimField = value
                Me.RaisePropertyChanged("BranchNameKirim")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DeliveryBy() As String
            Get
                Return Me.deliveryByField
            End Get
            Set
                Me.deliveryByField = value
                Me.RaisePropertyChanged("DeliveryBy")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property VehicleNo() As String
            Get
                Return Me.vehicleNoField
            End Get
            Set
                Me.vehicleNoField = value
                Me.RaisePropertyChanged("VehicleNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Amount() As System.Nullable(Of Double)
            Get
                Return Me.amountField
            End Get
            Set
                ' Accepts any Double, including negative values and Nothing; no range check is
                ' made.
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property TransTerimaDate() As System.Nullable(Of Date)
            Get
                Return Me.transTerimaDateField
            End Get
            Set
                Me.transTerimaDateField = value
                Me.RaisePropertyChanged("TransTerimaDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property BranchIDTerima() As String
            Get
                Return Me.branchIDTerimaField
            End Get
            Set
                Me.branchIDTerimaField = value
                Me.RaisePropertyChanged("BranchIDTerima")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property BranchNameTerima() As String
            Get
                Return Me.branchNameTerimaField
            End Get
            Set
                Me.branchNameTerimaField = value
                Me.RaisePropertyChanged("BranchNameTerima")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ReceiveBy() As String
            Get
                Return Me.receiveByField
            End Get
            Set
                Me.receiveByField = value
                Me.RaisePropertyChanged("ReceiveBy")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                ' Setting StsPosted leaves PostedUser and PostedDate unchanged; callers must set
                ' them in the same step if they need them.
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=18)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=20)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=21)>  _
        Public Property StsApprove() As System.Nullable(Of Short)
            Get
                Return Me.stsApproveField
            End Get
            Set
                ' Setting StsApprove does not clear StsCancel or change ApproveUser and
                ' ApproveDate.
                Me.stsApproveField = value
                Me.RaisePropertyChanged("StsApprove")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=22)>  _
        Public Property StsCancel() As System.Nullable(Of Short)
            Get
                Return Me.stsCancelField
            End Get
            Set
                ' Setting StsCancel likewise leaves CancelUser, CancelDate and the other flags
                ' untouched.
                Me.stsCancelField = value
                Me.RaisePropertyChanged("StsCancel")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property ApproveUser() As String
            Get
                Return Me.approveUserField
            End Get
            Set
                Me.approveUserField = value
                Me.RaisePropertyChanged("ApproveUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property ApproveDate() As System.Nullable(Of Date)
            Get
                Return Me.approveDateField
            End Get
            Set
                Me.approveDateField = value
                Me.RaisePropertyChanged("ApproveDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property CancelUser() As String
            Get
                Return Me.cancelUserField
            End Get
            Set
                Me.cancelUserField = value
                Me.RaisePropertyChanged("CancelUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=26)>  _
        Public Property CancelDate() As System.Nullable(Of Date)
            Get
                Return Me.cancelDateField
            End Get
            Set
                Me.cancelDateField = value
                Me.RaisePropertyChanged("CancelDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property ExportedFileNo2() As String
            Get
                Return Me.exportedFileNo2Field
            End Get
            Set
                Me.exportedFileNo2Field = value
                Me.RaisePropertyChanged("ExportedFileNo2")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property ExportedRcvFileNo() As String
            Get
                Return Me.exportedRcvFileNoField
            End Get
            Set
                Me.exportedRcvFileNoField = value
                Me.RaisePropertyChanged("ExportedRcvFileNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=29)>  _
        Public Property ImportedRcvDateTime() As System.Nullable(Of Date)
            Get
                Return Me.importedRcvDateTimeField
            End Get
            Set
                Me.importedRcvDateTimeField = value
                Me.RaisePropertyChanged("ImportedRcvDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property PBNo() As String
            Get
                Return Me.pBNoField
            End Get
            Set
                Me.pBNoField = value
                Me.RaisePropertyChanged("PBNo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>  _
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set
                Me.sLocIDField = value
                ' SLocID is the last element, at Order 31; new properties must continue the
                ' sequence from 32.
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries one complete transfer: a header and its detail lines, serialized as a header element
    ''' followed by a details wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TransferData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The header is stored by reference; changes made later to the header's own properties
        ''' notify listeners on the header, not on this container.
        ''' </summary>
        Private headerField As T_Transfer
        
        ''' <summary>
        ''' The detail array has no link to the header besides each line's TransNo, and nothing here
        ''' checks that those TransNo values match the header.
        ''' </summary>
        Private detailsField() As T_TransferDetail
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_Transfer
            Get
                ' Returns the stored header, which can be Nothing if none was assigned or none was
                ' present in the XML.
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' Fires only when a different header object, or the same one, is assigned; it
                ' fires on every assignment.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_TransferDetail()
            Get
                ' Returns the live array, so changing lines in place bypasses the container's
                ' notification.
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                ' To signal added or removed lines, assign a new array; for example, going from 3
                ' lines to 4 needs a new array of length 4 assigned here.
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' The event is declared separately from ReceiveList's, so each container keeps its own
        ''' subscriber list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in ReceiveList: nothing happens when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local copy keeps the null check and the call working on the same delegate, even
            ' if subscribers change concurrently.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Evaluates as Not (propertyChanged Is Nothing).
            If (Not (propertyChanged) Is Nothing) Then
                ' Each call creates a new PropertyChangedEventArgs that carries the property name
                ' given by the setter.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one transfer line: item, unit, quantity, cost, subtotal, the Kirim and Terima storage
    ''' locations and an expiry date. It is linked to its header only by the TransNo string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class T_TransferDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' ID is a plain Integer, so it is always written; a line without an ID element
        ''' deserializes with 0.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' Must equal the owning header's TransNo for the line to belong to it. Changing the
        ''' header's TransNo does not update this field.
        ''' </summary>
        Private transNoField As String
        
        Private itemIDField As String
        
        Private itemNameField As String
        
        Private uOMField As String
        
        ''' <summary>
        ''' A nullable quantity; Nothing is written as nil, and a missing element on reading also
        ''' leaves Nothing.
        ''' </summary>
        Private qtyField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' The per-line cost is stored independently of SubTotal.
        ''' </summary>
        Private cOGSField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' Not computed: with Qty 4 and COGS 2.5, SubTotal stays at whatever was assigned, not 10,
        ''' unless the caller sets it.
        ''' </summary>
        Private subTotalField As System.Nullable(Of Double)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        Private exportedFileNo2Field As String
        
        ''' <summary>
        ''' Each line carries its own Kirim and Terima storage location IDs, separate from the
        ''' header's single SLocID; nothing copies one to the other.
        ''' </summary>
        Private sLocIDKirimField As String
        
        Private sLocIDTerimaField As String
        
        ''' <summary>
        ''' ExpireDate is a nullable date with IsNullable, so an unset value serializes as nil.
        ''' </summary>
        Private expireDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                ' ID has Order 0, so it is written first in each line element.
                Return Me.idField
            End Get
            Set
                Me.idField = value
                ' Notifies through the base type under the name ID, which listeners must use
                ' exactly.
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TransNo() As String
            Get
                Return Me.transNoField
            End Get
            Set
                Me.transNoField = value
                ' Reassigning a line's TransNo moves it to another header only in meaning; the
                ' array in TransferData does not change.
                Me.RaisePropertyChanged("TransNo")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property COGS() As System.Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property SubTotal() As System.Nullable(Of Double)
            Get
                Return Me.subTotalField
            End Get
            Set
                ' Setting SubTotal does not touch Qty or COGS, and setting those does not update
                ' SubTotal.
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ExportedFileNo2() As String
            Get
                Return Me.exportedFileNo2Field
            End Get
            Set
                Me.exportedFileNo2Field = value
                Me.RaisePropertyChanged("ExportedFileNo2")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property SLocIDKirim() As String
            Get
                Return Me.sLocIDKirimField
            End Get
            Set
                ' Only the Kirim location changes; SLocIDTerima keeps its previous value.
                Me.sLocIDKirimField = value
                Me.RaisePropertyChanged("SLocIDKirim")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property SLocIDTerima() As String
            Get
                Return Me.sLocIDTerimaField
            End Get
            Set
                Me.sLocIDTerimaField = value
                Me.RaisePropertyChanged("SLocIDTerima")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
        Public Property ExpireDate() As System.Nullable(Of Date)
            Get
                Return Me.expireDateField
            End Get
            Set
                ' ExpireDate is the last property, at Order 13; additions to this type must use
                ' Order 14 or higher.
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property
    End Class
End Namespace
