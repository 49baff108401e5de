Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel


Namespace ServiceImEx
    ''' <summary>
    ''' One zone on the wire: header, then the branches array, then the items array, in Order
    ''' sequence. Each array is omitted when null and written as an empty wrapper when empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ZoneData
        Inherits System.Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the one zone header. While it is Nothing the serializer writes no header element,
        ''' because M_Zone is a class and this element has no IsNullable setting.
        ''' </summary>
        Private headerField As M_Zone
        
        ''' <summary>
        ''' Backing array for branches. The getter hands out this same array reference, so the
        ''' caller and this instance share one array.
        ''' </summary>
        Private branchesField() As M_BranchZone
        
        ''' <summary>
        ''' Each entry of this array is written as an element named I_ItemZone inside the items
        ''' wrapper. No XmlArrayItem name is given, so the element takes the type name.
        ''' </summary>
        Private itemsField() As I_ItemZone
        
        ''' <summary>
        ''' Element names come from the property names as spelled, so the lowercase header, branches
        ''' and items are the names on the wire. XmlSerializer requires that if one member of a type
        ''' has an Order, every serialized member has one, as all three do here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_Zone
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' The literal must equal the property name exactly, because listeners match on
                ' this string. Renaming the property means changing this literal too.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Replacing the branches array raises a notification. Adding to or changing elements of
        ''' the existing array does not.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_BranchZone()
            Get
                Return Me.branchesField
            End Get
            Set
                ' Arrays are reference types, so this stores the caller's array rather than a
                ' copy. Later edits made through the caller's variable show up here and in the
                ' next serialization.
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property items() As I_ItemZone()
            Get
                ' As with branches, the caller receives the stored array itself. Replacing an
                ' entry through it changes what is serialized but raises no PropertyChanged.
                Return Me.itemsField
            End Get
            Set
                ' Example: going from an empty array to Nothing changes the output from an empty
                ' items wrapper to no items element at all.
                Me.itemsField = value
                Me.RaisePropertyChanged("items")
            End Set
        End Property
        
        ''' <summary>
        ''' This class implements INotifyPropertyChanged itself, unlike the three EntityObject
        ''' classes below, so it declares its own event and raiser.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires on every set, including repeats of the current value. With no handlers attached,
        ''' RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is built for each call. propertyName is passed
            ' through unchecked, so Nothing or a misspelt name reaches handlers unchanged.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Zone header. Its setters call RaisePropertyChanged inherited from EntityObject. Every
    ''' element has an Order, which a new member must follow.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_Zone
        Inherits EntityObject
        
        ''' <summary>
        ''' ZoneID is written with a capital D, while M_BranchZone and I_ItemZone use ZoneId. XML
        ''' names are case-sensitive, so the two spellings are different elements on the wire.
        ''' </summary>
        Private zoneIDField As String
        
        Private zoneNameField As String
        
        Private entryUserField As String
        
        ''' <summary>
        ''' Example: with EntryDate left at Nothing the serializer writes &lt;EntryDate
        ''' xsi:nil="true" /&gt; in position 3. A string member such as EntryUser left at Nothing
        ''' produces no element at all.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Active is Nullable(Of Integer) with IsNullable, so Nothing is written as xsi:nil and
        ''' stays distinct from 0.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Order values set the element sequence: ZoneID at 0 comes first and Active at 6 comes
        ''' last. A member meant to follow Active would take Order 7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ZoneID() As String
            Get
                Return Me.zoneIDField
            End Get
            Set
                Me.zoneIDField = value
                ' Calls the RaisePropertyChanged inherited from EntityObject with the literal
                ' name. The setter makes no comparison or check before the call, so every
                ' assignment reaches it.
                Me.RaisePropertyChanged("ZoneID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ZoneName() As String
            Get
                Return Me.zoneNameField
            End Get
            Set
                Me.zoneNameField = value
                Me.RaisePropertyChanged("ZoneName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' Setting IsNullable to true makes a Nothing date go out as an explicit nil element. The
        ''' deserializer then maps that nil back to Nothing rather than to a default Date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' UpdateUser has no IsNullable, like EntryUser. An empty string writes &lt;UpdateUser
        ''' /&gt;, while Nothing leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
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
        ''' Example: Active = 1 writes &lt;Active&gt;1&lt;/Active&gt;, Active = 0 writes
        ''' &lt;Active&gt;0&lt;/Active&gt;, and Active = Nothing writes &lt;Active xsi:nil="true"
        ''' /&gt;.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Links one branch to one zone by matching id strings. Nothing in this class checks that
    ''' either id exists or that a pair is not repeated.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_BranchZone
        Inherits EntityObject
        
        ''' <summary>
        ''' BranchId is written first at Order 0 and ZoneId second at Order 1. Both are free
        ''' strings, so an empty string is written as an empty element while Nothing is left out.
        ''' </summary>
        Private branchIdField As String
        
        Private zoneIdField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nothing leaves the element out of the XML, because this string member has no IsNullable
        ''' setting.
        ''' </summary>
        Private exportedFileNoField As String
        
        ''' <summary>
        ''' UploadDateTime comes last, at Order 7. Because it is nullable like the other dates, a
        ''' missing value still appears as a nil element, unlike a missing ExportedFileNo.
        ''' </summary>
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Setting BranchId and then ZoneId raises two separate notifications, one for each
        ''' property, both through the inherited RaisePropertyChanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchId() As String
            Get
                Return Me.branchIdField
            End Get
            Set
                Me.branchIdField = value
                Me.RaisePropertyChanged("BranchId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ZoneId() As String
            Get
                Return Me.zoneIdField
            End Get
            Set
                Me.zoneIdField = value
                Me.RaisePropertyChanged("ZoneId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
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
        ''' ExportedFileNo sits between UpdateDate at Order 5 and UploadDateTime at Order 7.
        ''' Inserting a member here would mean shifting the later Order values to keep the intended
        ''' sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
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
    ''' Selling price of one item in one zone. The item and zone are identified only by the ItemId
    ''' and ZoneId strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class I_ItemZone
        Inherits EntityObject
        
        Private itemIdField As String
        
        Private zoneIdField As String
        
        ''' <summary>
        ''' Double is binary floating point, so a price such as 0.1 is held only approximately.
        ''' Adding up many prices can drift by small fractions.
        ''' </summary>
        Private sellingPriceField As System.Nullable(Of Double)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        ''' <summary>
        ''' In this class UploadDateTime is at Order 8, one later than in M_BranchZone, because
        ''' SellingPrice takes Order 2 and pushes every later member down by one.
        ''' </summary>
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' StsSO and StsPO are plain Integer, not Nullable. They default to 0, are always written,
        ''' and cannot carry an absent value the way the date and price members can.
        ''' </summary>
        Private stsSOField As Integer
        
        ''' <summary>
        ''' A new instance sends 0 for both StsSO and StsPO until they are set. StsPO is the last
        ''' element, at Order 10, right after StsSO.
        ''' </summary>
        Private stsPOField As Integer
        
        ''' <summary>
        ''' ItemId leads each item-zone element at Order 0, followed by ZoneId. Nothing in this
        ''' class checks either id or guards against the same pair appearing twice.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ZoneId() As String
            Get
                Return Me.zoneIdField
            End Get
            Set
                Me.zoneIdField = value
                Me.RaisePropertyChanged("ZoneId")
            End Set
        End Property
        
        ''' <summary>
        ''' A null price travels as xsi:nil, so "no price" and a price of 0 remain separate values
        ''' on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property SellingPrice() As System.Nullable(Of Double)
            Get
                ' The getter returns a copy of the Nullable value. Callers should test HasValue
                ' before reading Value, because Value throws when the price is absent.
                Return Me.sellingPriceField
            End Get
            Set
                Me.sellingPriceField = value
                Me.RaisePropertyChanged("SellingPrice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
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
        ''' Example: assigning 0 to StsSO on a new instance leaves the value unchanged but still
        ''' calls RaisePropertyChanged("StsSO").
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property StsSO() As Integer
            Get
                Return Me.stsSOField
            End Get
            Set
                Me.stsSOField = value
                Me.RaisePropertyChanged("StsSO")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property StsPO() As Integer
            Get
                Return Me.stsPOField
            End Get
            Set
                Me.stsPOField = value
                Me.RaisePropertyChanged("StsPO")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Batch wrapper for zones. The XML array element is named after the zone member, so renaming
    ''' it changes the wire format.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ZoneList
        Inherits System.Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array of whole ZoneData records. Each entry is written as a ZoneData element
        ''' inside the zone wrapper and carries its own header, branches and items.
        ''' </summary>
        Private zoneField() As ZoneData
        
        ''' <summary>
        ''' Nothing leaves the zone wrapper out, an empty array writes an empty wrapper, and an
        ''' array of three zones writes three ZoneData children in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property zone() As ZoneData()
            Get
                Return Me.zoneField
            End Get
            Set
                Me.zoneField = value
                Me.RaisePropertyChanged("zone")
            End Set
        End Property
        
        ''' <summary>
        ''' ZoneList and ZoneData share no base class beyond Object. Handlers attached to a ZoneList
        ''' are not told about changes inside the ZoneData objects it holds.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can raise notifications for members it adds. In this class only
        ''' the zone setter calls it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
