' Holds XML-serializable data for two kinds of documents, each split into a header type and a line
' type, plus wrapper types that carry many of them in one message. Each property setter stores its
' value and then raises a change notification. Entity types raise it through the inherited
' RaisePropertyChanged, and the wrappers raise it through their own event. SRetData pairs one
' T_SalesReturn with an array of T_SalesReturnDetail lines, SRetList carries an array of SRetData,
' and OwnUseList carries an array of OwnUseData. No type computes amounts or checks that line rows
' match their header, so every value passes through exactly as assigned.
Namespace ServiceImEx
''' <summary>
''' Header record keyed by OwnUseNo. Serializable covers runtime binary serialization of the private
''' fields, and XmlType places the element in the shared XML namespace used by every type here.
''' DebuggerStepThrough makes the debugger step over these accessors instead of into them, so
''' breakpoints belong in callers or in the inherited RaisePropertyChanged.
''' </summary>
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class T_OwnUse
    Inherits QuadeTo.ServiceImEx.EntityObject

    ''' <summary>
    ''' Backing fields hold raw values. The properties below neither validate, trim nor length-check
    ''' them, so an empty string, Nothing or an over-long value reaches the serialized output
    ''' unchanged.
    ''' </summary>
    Private ownUseNoField As String

    ''' <summary>
    ''' Nullable(Of Date) lets a date be absent. Because the property carries IsNullable, a Nothing
    ''' value is written as an element marked nil instead of being dropped, so the reader can tell
    ''' "no date" from "element missing".
    ''' </summary>
    Private ownUseDateField As System.Nullable(Of Date)

    Private branchIDField As String

    Private branchNameField As String

    Private totalField As System.Nullable(Of Double)

    Private remarkField As String

    ''' <summary>
    ''' The status is a nullable Short with no range check. Any value from -32768 to 32767, or
    ''' Nothing, is accepted, and this type gives no meaning to any particular number.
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

    Private sLocIDField As String

    ''' <summary>
    ''' Order fixes the element sequence in the XML. XmlSerializer rejects a type where some
    ''' serialized members carry Order and others do not, so any added property needs its own Order
    ''' value. Renumbering changes the sequence a receiver reads.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property OwnUseNo() As String
        Get
            Return Me.ownUseNoField
        End Get
        Set(value As String)
            ' The value is stored before notifying, so a handler reading OwnUseNo during the event
            ' already sees the new value.
            Me.ownUseNoField = value
            ' The notification fires on every assignment, even when the value did not change. The
            ' string must match the property name exactly, or listeners that match on names would
            ' miss it.
            Me.RaisePropertyChanged("OwnUseNo")
        End Set
    End Property

    ''' <summary>
    ''' IsNullable appears only on the Nullable-typed properties. String properties lack it, so a
    ''' Nothing string is left out of the XML entirely, while a Nothing date here is written as a
    ''' nil-marked element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=1)> _
    Public Property OwnUseDate() As System.Nullable(Of Date)
        Get
            Return Me.ownUseDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.ownUseDateField = value
            Me.RaisePropertyChanged("OwnUseDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property BranchID() As String
        Get
            Return Me.branchIDField
        End Get
        Set(value As String)
            Me.branchIDField = value
            Me.RaisePropertyChanged("BranchID")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property BranchName() As String
        Get
            Return Me.branchNameField
        End Get
        Set(value As String)
            Me.branchNameField = value
            Me.RaisePropertyChanged("BranchName")
        End Set
    End Property

    ''' <summary>
    ''' Total is stored as given. Nothing here sums the SubTotal values of T_OwnUseDetail rows into
    ''' it, so a caller that adds or changes detail rows must reassign Total if the two are meant to
    ''' agree.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)> _
    Public Property Total() As System.Nullable(Of Double)
        Get
            Return Me.totalField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.totalField = value
            Me.RaisePropertyChanged("Total")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
    Public Property Remark() As String
        Get
            Return Me.remarkField
        End Get
        Set(value As String)
            Me.remarkField = value
            Me.RaisePropertyChanged("Remark")
        End Set
    End Property

    ''' <summary>
    ''' StsPosted is a plain stored value. Setting it does not fill PostedUser or PostedDate, and
    ''' setting those does not change it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)> _
    Public Property StsPosted() As System.Nullable(Of Short)
        Get
            Return Me.stsPostedField
        End Get
        Set(value As System.Nullable(Of Short))
            Me.stsPostedField = value
            Me.RaisePropertyChanged("StsPosted")
        End Set
    End Property

    ''' <summary>
    ''' Each user/date pair (entry, update, posted) consists of independent properties. Assigning a
    ''' user leaves its date untouched, so no timestamp is stamped automatically here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)> _
    Public Property EntryUser() As String
        Get
            Return Me.entryUserField
        End Get
        Set(value As String)
            Me.entryUserField = value
            Me.RaisePropertyChanged("EntryUser")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)> _
    Public Property EntryDate() As System.Nullable(Of Date)
        Get
            Return Me.entryDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.entryDateField = value
            Me.RaisePropertyChanged("EntryDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=9)> _
    Public Property UpdateUser() As String
        Get
            Return Me.updateUserField
        End Get
        Set(value As String)
            Me.updateUserField = value
            Me.RaisePropertyChanged("UpdateUser")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=10)> _
    Public Property UpdateDate() As System.Nullable(Of Date)
        Get
            Return Me.updateDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.updateDateField = value
            Me.RaisePropertyChanged("UpdateDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=11)> _
    Public Property PostedUser() As String
        Get
            Return Me.postedUserField
        End Get
        Set(value As String)
            Me.postedUserField = value
            Me.RaisePropertyChanged("PostedUser")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=12)> _
    Public Property PostedDate() As System.Nullable(Of Date)
        Get
            Return Me.postedDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.postedDateField = value
            Me.RaisePropertyChanged("PostedDate")
        End Set
    End Property

    ''' <summary>
    ''' ExportedFileNo and UploadDateTime are only stored and serialized here. Nothing in this type
    ''' sets them, so they stay Nothing until a caller assigns them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=13)> _
    Public Property ExportedFileNo() As String
        Get
            Return Me.exportedFileNoField
        End Get
        Set(value As String)
            Me.exportedFileNoField = value
            Me.RaisePropertyChanged("ExportedFileNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=14)> _
    Public Property UploadDateTime() As System.Nullable(Of Date)
        Get
            Return Me.uploadDateTimeField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.uploadDateTimeField = value
            Me.RaisePropertyChanged("UploadDateTime")
        End Set
    End Property

    ''' <summary>
    ''' SLocID is last in element order. A new property placed after it would need Order 16.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=15)> _
    Public Property SLocID() As String
        Get
            Return Me.sLocIDField
        End Get
        Set(value As String)
            Me.sLocIDField = value
            Me.RaisePropertyChanged("SLocID")
        End Set
    End Property

End Class

''Detail data
<System.SerializableAttribute(), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class T_OwnUseDetail
    Inherits QuadeTo.ServiceImEx.EntityObject

    ''' <summary>
    ''' Line rows that refer to a T_OwnUse only by the OwnUseNo string. ID is a plain Integer, so a
    ''' new row holds 0 and always writes that value to XML, while the nullable fields can be
    ''' absent.
    ''' </summary>
    Private idField As Integer

    Private ownUseNoField As String

    Private itemIDField As String

    Private itemNameField As String

    Private uOMField As String

    ''' <summary>
    ''' COGS is nullable in this type, whereas the sales-return line type declares COGS as a plain
    ''' Double. Code copying values between the two must decide what a Nothing becomes.
    ''' </summary>
    Private cOGSField As System.Nullable(Of Double)

    Private qtyField As System.Nullable(Of Double)

    ''' <summary>
    ''' SubTotal is not derived from Qty or COGS. Changing Qty from 3 to 4 leaves SubTotal at
    ''' whatever was last assigned and raises only a Qty notification.
    ''' </summary>
    Private subTotalField As System.Nullable(Of Double)

    Private exportedFileNoField As String

    Private uploadDateTimeField As System.Nullable(Of Date)

    Private sLocIDField As String

    Private expireDateField As System.Nullable(Of Date)

    ''' <summary>
    ''' Value types without IsNullable are always emitted. A fresh row serializes ID as 0, and a
    ''' receiver cannot tell an assigned 0 from a value that was never set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set(value As Integer)
            Me.idField = value
            Me.RaisePropertyChanged("ID")
        End Set
    End Property

    ''' <summary>
    ''' This property links the row to its header by value only. Changing a header's OwnUseNo does
    ''' not update the rows that carried the old number.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property OwnUseNo() As String
        Get
            Return Me.ownUseNoField
        End Get
        Set(value As String)
            Me.ownUseNoField = value
            Me.RaisePropertyChanged("OwnUseNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property ItemID() As String
        Get
            Return Me.itemIDField
        End Get
        Set(value As String)
            Me.itemIDField = value
            Me.RaisePropertyChanged("ItemID")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property ItemName() As String
        Get
            Return Me.itemNameField
        End Get
        Set(value As String)
            Me.itemNameField = value
            Me.RaisePropertyChanged("ItemName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property UOM() As String
        Get
            Return Me.uOMField
        End Get
        Set(value As String)
            Me.uOMField = value
            Me.RaisePropertyChanged("UOM")
        End Set
    End Property

    ''' <summary>
    ''' In this type COGS takes Order 5 before Qty at Order 6. The element sequence therefore
    ''' differs from the sales-return line type, so the two cannot share one reader that assumes a
    ''' fixed field order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)> _
    Public Property COGS() As System.Nullable(Of Double)
        Get
            Return Me.cOGSField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.cOGSField = value
            Me.RaisePropertyChanged("COGS")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)> _
    Public Property Qty() As System.Nullable(Of Double)
        Get
            Return Me.qtyField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.qtyField = value
            Me.RaisePropertyChanged("Qty")
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as assigned, including Nothing, which serializes as a nil element because of
    ''' IsNullable. It is never recalculated on read or write.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)> _
    Public Property SubTotal() As System.Nullable(Of Double)
        Get
            Return Me.subTotalField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.subTotalField = value
            Me.RaisePropertyChanged("SubTotal")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=8)> _
    Public Property ExportedFileNo() As String
        Get
            Return Me.exportedFileNoField
        End Get
        Set(value As String)
            Me.exportedFileNoField = value
            Me.RaisePropertyChanged("ExportedFileNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)> _
    Public Property UploadDateTime() As System.Nullable(Of Date)
        Get
            Return Me.uploadDateTimeField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.uploadDateTimeField = value
            Me.RaisePropertyChanged("UploadDateTime")
        End Set
    End Property

    ''' <summary>
    ''' SLocID is a plain string with no IsNullable, so a Nothing value drops the element, and a
    ''' reader then leaves the field as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=10)> _
    Public Property SLocID() As String
        Get
            Return Me.sLocIDField
        End Get
        Set(value As String)
            Me.sLocIDField = value
            Me.RaisePropertyChanged("SLocID")
        End Set
    End Property

    ''' <summary>
    ''' ExpireDate is last at Order 11. A Nothing value is still written, as a nil-marked element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=11)> _
    Public Property ExpireDate() As System.Nullable(Of Date)
        Get
            Return Me.expireDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.expireDateField = value
            Me.RaisePropertyChanged("ExpireDate")
        End Set
    End Property
End Class


''' <summary>
''' Wrapper holding an array of OwnUseData. It implements INotifyPropertyChanged directly instead of
''' inheriting EntityObject, so it declares its own event and raiser. Replacing the whole array
''' raises a notification, but writing into an element of the existing array bypasses the setter and
''' raises nothing.
''' </summary>
<System.SerializableAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class OwnUseList
    Implements ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' With XmlArray, the output has a wrapper element containing one child per entry. A Nothing
    ''' array leaves the wrapper out, while a zero-length array writes an empty wrapper.
    ''' </summary>
    Private ownUseField() As OwnUseData
    ''' <summary>
    ''' The event is raised only through RaisePropertyChanged below. With no handlers attached,
    ''' RaiseEvent does nothing, so assigning the property works without listeners.
    ''' </summary>
    Public Event PropertyChanged(sender As Object, e As ComponentModel.PropertyChangedEventArgs) Implements ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' XmlArray gives no ElementName, so the lowercase property name becomes the XML element name.
    ''' Renaming the property renames the element that the other side expects.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=0)> _
    Public Property ownUse() As OwnUseData()
        Get
            Return Me.ownUseField
        End Get
        Set(value As OwnUseData())
            ' The caller's array reference is stored as is. Later changes the caller makes through
            ' its own reference show up here without any notification.
            Me.ownUseField = value
            Me.RaisePropertyChanged("ownUse")
        End Set
    End Property

    ''' <summary>
    ''' Protected, so derived types can raise their own names. The sender is always this instance,
    ''' and the name is passed through unchecked.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub


End Class

''' <summary>
''' Carries one sales-return header with its lines. The two properties are set independently, and
''' nothing checks that each detail's SRetNo equals header.SRetNo or that details has any entries.
''' </summary>
<System.SerializableAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
Public Class SRetData
    Implements ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' The header field starts as Nothing. It is then omitted from the XML, since its XmlElement
    ''' has no IsNullable, so readers must handle a missing header.
    ''' </summary>
    Private headerField As T_SalesReturn
    Private detailsField() As T_SalesReturnDetail
    ''' <summary>
    ''' This type declares its own event because it does not inherit EntityObject. Notifications
    ''' raised inside the header or detail objects do not bubble up to this event.
    ''' </summary>
    Public Event PropertyChanged(sender As Object, e As ComponentModel.PropertyChangedEventArgs) Implements ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Order 0 for header and Order 1 for details put the single header element ahead of the
    ''' details wrapper. Swapping the numbers would reverse the XML sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property header() As T_SalesReturn
        Get
            Return Me.headerField
        End Get
        Set(value As T_SalesReturn)
            Me.headerField = value
            ' The notification fires only when the header reference is replaced. Editing fields of
            ' the existing T_SalesReturn notifies on that object, not on this one.
            Me.RaisePropertyChanged("header")
        End Set
    End Property

    ''' <summary>
    ''' XmlArray writes a details wrapper with one child per line. A Nothing array omits the wrapper
    ''' entirely, while an empty array writes it with no children.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=1)> _
    Public Property details() As T_SalesReturnDetail()
        Get
            Return Me.detailsField
        End Get
        Set(value As T_SalesReturnDetail())
            Me.detailsField = value
            Me.RaisePropertyChanged("details")
        End Set
    End Property


    ''' <summary>
    ''' Same pattern as the other wrappers. The sender is this instance, and the property name is
    ''' passed through as given.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class


<System.SerializableAttribute(), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class T_SalesReturn
    Inherits QuadeTo.ServiceImEx.EntityObject

    ''' <summary>
    ''' Backing fields for the sales-return header. Every monetary and status field is nullable, so
    ''' each can be absent independently of the others.
    ''' </summary>
    Private sRetNoField As String

    Private sRetDateField As System.Nullable(Of Date)

    Private customerIDField As String

    Private customerNameField As String

    Private branchIDField As String

    Private branchNameField As String

    ''' <summary>
    ''' DONo and DODate hold another document's number and date as plain values. No lookup or date
    ''' check is made against them.
    ''' </summary>
    Private dONoField As String

    Private dODateField As System.Nullable(Of Date)

    ''' <summary>
    ''' TotalTransaction, the discount fields, the tax fields and FinalAmount are each stored
    ''' separately, and none is computed from the others. Setting DiscRate leaves DiscAmount,
    ''' TaxAmount and FinalAmount unchanged, so a caller needing consistent figures must assign each
    ''' one itself.
    ''' </summary>
    Private totalTransactionField As System.Nullable(Of Double)

    Private discRateField As System.Nullable(Of Double)

    Private discAmountField As System.Nullable(Of Double)

    ''' <summary>
    ''' DiscAmount1 is a separate stored amount next to DiscAmount. The two are not combined or
    ''' compared anywhere in this type.
    ''' </summary>
    Private discAmount1Field As System.Nullable(Of Double)

    Private taxRateField As System.Nullable(Of Double)

    Private taxAmountField As System.Nullable(Of Double)

    Private finalAmountField As System.Nullable(Of Double)

    Private remarkField As String

    ''' <summary>
    ''' StsActive, StsSInv and StsPosted are independent nullable Shorts. Setting one does not touch
    ''' the others or the posted user and date.
    ''' </summary>
    Private stsActiveField As System.Nullable(Of Short)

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
    ''' SRetNo is the first element at Order 0. Detail rows repeat it by value, and nothing keeps
    ''' the copies in step.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property SRetNo() As String
        Get
            Return Me.sRetNoField
        End Get
        Set(value As String)
            Me.sRetNoField = value
            Me.RaisePropertyChanged("SRetNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=1)> _
    Public Property SRetDate() As System.Nullable(Of Date)
        Get
            Return Me.sRetDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.sRetDateField = value
            Me.RaisePropertyChanged("SRetDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property CustomerID() As String
        Get
            Return Me.customerIDField
        End Get
        Set(value As String)
            Me.customerIDField = value
            Me.RaisePropertyChanged("CustomerID")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property CustomerName() As String
        Get
            Return Me.customerNameField
        End Get
        Set(value As String)
            Me.customerNameField = value
            Me.RaisePropertyChanged("CustomerName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property BranchID() As String
        Get
            Return Me.branchIDField
        End Get
        Set(value As String)
            Me.branchIDField = value
            Me.RaisePropertyChanged("BranchID")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
    Public Property BranchName() As String
        Get
            Return Me.branchNameField
        End Get
        Set(value As String)
            Me.branchNameField = value
            Me.RaisePropertyChanged("BranchName")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=6)> _
    Public Property DONo() As String
        Get
            Return Me.dONoField
        End Get
        Set(value As String)
            Me.dONoField = value
            Me.RaisePropertyChanged("DONo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)> _
    Public Property DODate() As System.Nullable(Of Date)
        Get
            Return Me.dODateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.dODateField = value
            Me.RaisePropertyChanged("DODate")
        End Set
    End Property

    ''' <summary>
    ''' With IsNullable set, a Nothing total is written as a nil-marked element. A reader receives
    ''' Nothing, not 0, so arithmetic on it needs a null check first.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)> _
    Public Property TotalTransaction() As System.Nullable(Of Double)
        Get
            Return Me.totalTransactionField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.totalTransactionField = value
            Me.RaisePropertyChanged("TotalTransaction")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)> _
    Public Property DiscRate() As System.Nullable(Of Double)
        Get
            Return Me.discRateField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.discRateField = value
            Me.RaisePropertyChanged("DiscRate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=10)> _
    Public Property DiscAmount() As System.Nullable(Of Double)
        Get
            Return Me.discAmountField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.discAmountField = value
            Me.RaisePropertyChanged("DiscAmount")
        End Set
    End Property

    ''' <summary>
    ''' Order 11 sits between DiscAmount and TaxRate. Any added header amount must take a free Order
    ''' number without breaking the 0 to 27 sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=11)> _
    Public Property DiscAmount1() As System.Nullable(Of Double)
        Get
            Return Me.discAmount1Field
        End Get
        Set(value As System.Nullable(Of Double))
            Me.discAmount1Field = value
            Me.RaisePropertyChanged("DiscAmount1")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=12)> _
    Public Property TaxRate() As System.Nullable(Of Double)
        Get
            Return Me.taxRateField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.taxRateField = value
            Me.RaisePropertyChanged("TaxRate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=13)> _
    Public Property TaxAmount() As System.Nullable(Of Double)
        Get
            Return Me.taxAmountField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.taxAmountField = value
            Me.RaisePropertyChanged("TaxAmount")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=14)> _
    Public Property FinalAmount() As System.Nullable(Of Double)
        Get
            Return Me.finalAmountField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.finalAmountField = value
            Me.RaisePropertyChanged("FinalAmount")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=15)> _
    Public Property Remark() As String
        Get
            Return Me.remarkField
        End Get
        Set(value As String)
            Me.remarkField = value
            Me.RaisePropertyChanged("Remark")
        End Set
    End Property

    ''' <summary>
    ''' Nothing here restricts StsActive to particular values. Any Short or Nothing is accepted and
    ''' serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=16)> _
    Public Property StsActive() As System.Nullable(Of Short)
        Get
            Return Me.stsActiveField
        End Get
        Set(value As System.Nullable(Of Short))
            Me.stsActiveField = value
            Me.RaisePropertyChanged("StsActive")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=17)> _
    Public Property StsSInv() As System.Nullable(Of Short)
        Get
            Return Me.stsSInvField
        End Get
        Set(value As System.Nullable(Of Short))
            Me.stsSInvField = value
            Me.RaisePropertyChanged("StsSInv")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=18)> _
    Public Property StsPosted() As System.Nullable(Of Short)
        Get
            Return Me.stsPostedField
        End Get
        Set(value As System.Nullable(Of Short))
            Me.stsPostedField = value
            Me.RaisePropertyChanged("StsPosted")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=19)> _
    Public Property EntryUser() As String
        Get
            Return Me.entryUserField
        End Get
        Set(value As String)
            Me.entryUserField = value
            Me.RaisePropertyChanged("EntryUser")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=20)> _
    Public Property EntryDate() As System.Nullable(Of Date)
        Get
            Return Me.entryDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.entryDateField = value
            Me.RaisePropertyChanged("EntryDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=21)> _
    Public Property UpdateUser() As String
        Get
            Return Me.updateUserField
        End Get
        Set(value As String)
            Me.updateUserField = value
            Me.RaisePropertyChanged("UpdateUser")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=22)> _
    Public Property UpdateDate() As System.Nullable(Of Date)
        Get
            Return Me.updateDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.updateDateField = value
            Me.RaisePropertyChanged("UpdateDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=23)> _
    Public Property PostedUser() As String
        Get
            Return Me.postedUserField
        End Get
        Set(value As String)
            Me.postedUserField = value
            Me.RaisePropertyChanged("PostedUser")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=24)> _
    Public Property PostedDate() As System.Nullable(Of Date)
        Get
            Return Me.postedDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.postedDateField = value
            Me.RaisePropertyChanged("PostedDate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=25)> _
    Public Property ExportedFileNo() As String
        Get
            Return Me.exportedFileNoField
        End Get
        Set(value As String)
            Me.exportedFileNoField = value
            Me.RaisePropertyChanged("ExportedFileNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=26)> _
    Public Property UploadDateTime() As System.Nullable(Of Date)
        Get
            Return Me.uploadDateTimeField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.uploadDateTimeField = value
            Me.RaisePropertyChanged("UploadDateTime")
        End Set
    End Property

    ''' <summary>
    ''' SLocID is the last element at Order 27. Both header types place it last.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=27)> _
    Public Property SLocID() As String
        Get
            Return Me.sLocIDField
        End Get
        Set(value As String)
            Me.sLocIDField = value
            Me.RaisePropertyChanged("SLocID")
        End Set
    End Property
End Class


''' <summary>
''' Line rows for a sales return, tied to the header only through the SRetNo value. All numeric
''' fields except COGS are nullable.
''' </summary>
<System.SerializableAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
System.Diagnostics.DebuggerStepThroughAttribute()> _
Public Class T_SalesReturnDetail

    Inherits QuadeTo.ServiceImEx.EntityObject

    ''' <summary>
    ''' ID is a non-nullable Integer. It starts at 0 and is always serialized.
    ''' </summary>
    Private idField As Integer

    Private sRetNoField As String

    Private itemIDField As String

    Private itemNameField As String

    Private qtyField As System.Nullable(Of Double)

    Private uOMField As String

    Private priceField As System.Nullable(Of Double)

    Private discRateField As System.Nullable(Of Double)

    Private discAmountField As System.Nullable(Of Double)

    Private detailAmountField As System.Nullable(Of Double)

    Private exportedFileNoField As String

    Private uploadDateTimeField As System.Nullable(Of Date)

    Private sLocIDField As String

    Private expireDateField As System.Nullable(Of Date)

    ''' <summary>
    ''' cOGSField is a plain Double, unlike the nullable COGS field of T_OwnUseDetail. It cannot
    ''' hold Nothing and starts at 0.
    ''' </summary>
    Private cOGSField As Double

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set(value As Integer)
            Me.idField = value
            Me.RaisePropertyChanged("ID")
        End Set
    End Property

    ''' <summary>
    ''' SRetNo is copied per row. Renumbering the header does not renumber existing rows, so both
    ''' must be changed together.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property SRetNo() As String
        Get
            Return Me.sRetNoField
        End Get
        Set(value As String)
            Me.sRetNoField = value
            Me.RaisePropertyChanged("SRetNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property ItemID() As String
        Get
            Return Me.itemIDField
        End Get
        Set(value As String)
            Me.itemIDField = value
            Me.RaisePropertyChanged("ItemID")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property ItemName() As String
        Get
            Return Me.itemNameField
        End Get
        Set(value As String)
            Me.itemNameField = value
            Me.RaisePropertyChanged("ItemName")
        End Set
    End Property

    ''' <summary>
    ''' VB treats the lowercase true here the same as True. A Nothing Qty is written as a nil
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)> _
    Public Property Qty() As System.Nullable(Of Double)
        Get
            Return Me.qtyField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.qtyField = value
            Me.RaisePropertyChanged("Qty")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
    Public Property UOM() As String
        Get
            Return Me.uOMField
        End Get
        Set(value As String)
            Me.uOMField = value
            Me.RaisePropertyChanged("UOM")
        End Set
    End Property

    ''' <summary>
    ''' Price, DiscRate, DiscAmount and DetailAmount are stored independently. With Qty 2 and Price
    ''' 10, DetailAmount stays whatever was last assigned; nothing multiplies, discounts or
    ''' recalculates it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)> _
    Public Property Price() As System.Nullable(Of Double)
        Get
            Return Me.priceField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.priceField = value
            Me.RaisePropertyChanged("Price")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)> _
    Public Property DiscRate() As System.Nullable(Of Double)
        Get
            Return Me.discRateField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.discRateField = value
            Me.RaisePropertyChanged("DiscRate")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)> _
    Public Property DiscAmount() As System.Nullable(Of Double)
        Get
            Return Me.discAmountField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.discAmountField = value
            Me.RaisePropertyChanged("DiscAmount")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)> _
    Public Property DetailAmount() As System.Nullable(Of Double)
        Get
            Return Me.detailAmountField
        End Get
        Set(value As System.Nullable(Of Double))
            Me.detailAmountField = value
            Me.RaisePropertyChanged("DetailAmount")
        End Set
    End Property

    ''' <summary>
    ''' ExportedFileNo has no IsNullable, so a Nothing value omits the element rather than writing a
    ''' nil marker.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=10)> _
    Public Property ExportedFileNo() As String
        Get
            Return Me.exportedFileNoField
        End Get
        Set(value As String)
            Me.exportedFileNoField = value
            Me.RaisePropertyChanged("ExportedFileNo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)> _
    Public Property UploadDateTime() As System.Nullable(Of Date)
        Get
            Return Me.uploadDateTimeField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.uploadDateTimeField = value
            Me.RaisePropertyChanged("UploadDateTime")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=12)> _
    Public Property SLocID() As String
        Get
            Return Me.sLocIDField
        End Get
        Set(value As String)
            Me.sLocIDField = value
            Me.RaisePropertyChanged("SLocID")
        End Set
    End Property

    ''' <summary>
    ''' ExpireDate at Order 13 comes before COGS here, whereas in T_OwnUseDetail ExpireDate is last.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)> _
    Public Property ExpireDate() As System.Nullable(Of Date)
        Get
            Return Me.expireDateField
        End Get
        Set(value As System.Nullable(Of Date))
            Me.expireDateField = value
            Me.RaisePropertyChanged("ExpireDate")
        End Set
    End Property

    ''' <summary>
    ''' COGS has no IsNullable and is a value type, so it is always written, 0 included. If the
    ''' element is missing on read, the property keeps its default of 0, and a receiver cannot
    ''' distinguish that from a real zero cost.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=14)> _
    Public Property COGS As Double
        Get
            Return Me.cOGSField
        End Get
        Set(value As Double)
            Me.cOGSField = value
            ' The notification fires even when the same cost is reassigned.
            Me.RaisePropertyChanged("COGS")
        End Set
    End Property
End Class

''' <summary>
''' Top-level wrapper carrying many SRetData groups in one message. It implements change
''' notification itself, so only replacing the whole sret array notifies listeners.
''' </summary>
<System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
Public Class SRetList
    Implements ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' A Nothing array omits the sret wrapper from XML, while an empty array writes an empty
    ''' wrapper. Each entry nests its own header element and details wrapper.
    ''' </summary>
    Private sretField() As SRetData

    ''' <summary>
    ''' The event is raised only by RaisePropertyChanged in this class. Changes inside contained
    ''' SRetData objects do not surface here.
    ''' </summary>
    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' XmlArray has no ElementName, so the lowercase name sret is the element name. Renaming the
    ''' property changes the XML contract.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=0)> _
    Public Property sret() As SRetData()
        Get
            Return Me.sretField
        End Get
        Set(value As SRetData())
            ' The array reference is stored directly. Later edits through the caller's reference
            ' change this object without a notification.
            Me.sretField = value
            Me.RaisePropertyChanged("sret")
        End Set
    End Property

    ''' <summary>
    ''' The sender is always this instance, and the property name is passed through unchecked.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class
End Namespace
