' Defines the data classes that carry item-detail and member-group records through XML
' serialization, mapping each property to a child element in a fixed order under one XML type
' namespace. Every property setter stores the value and then raises PropertyChanged with the
' property's name, so any bound listener sees each assignment. ItemDetailList, MemberDataList and
' MemberGroupList wrap arrays of the record classes and declare their own notifier because they
' derive from Object. RelatedEnd and EntityReference form an abstract chain whose two concrete
' subclasses carry only an EntityKey and serve as I_ItemDetail's item and branch links. The record
' classes call a RaisePropertyChanged they inherit through EntityObject, and no setter validates
' or compares values.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ServiceImEx

    ''' <summary>
    ''' Abstract root of the reference chain. The XmlInclude entries register EntityReference and
    ''' its two concrete subclasses with the serializer, so an element declared as a base type can
    ''' be read back as the derived type named by its xsi:type. A new subclass has to be added to
    ''' these lists, here and on EntityReference, or serializing it through a base-typed member
    ''' raises an error. DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReference)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfI_Item)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfM_Branch))>  _
    Public MustInherit Class RelatedEnd
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Raised only through RaisePropertyChanged below; with no subscribers, RaiseEvent does
        ''' nothing, so setters need no null check before notifying.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected so that only subclasses such as EntityReference can signal changes. The name
        ''' is passed as a string literal, so renaming a property without updating its setter's
        ''' literal leaves listeners keyed to the old name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Adds the EntityKey payload to RelatedEnd. It stays abstract, so instances come from concrete
    ''' subclasses such as the two listed in its XmlInclude attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfI_Item)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EntityReferenceOfM_Branch))>  _
    Public MustInherit Class EntityReference
        Inherits RelatedEnd

        ''' <summary>
        ''' Backing store for EntityKey; it holds Nothing until assigned, because nothing here
        ''' creates a default key.
        ''' </summary>
        Private entityKeyField As EntityKey

        ''' <summary>
        ''' Order 0 makes this the first child element. XmlSerializer requires Order on every
        ''' serialized member once any member of the class uses it, so a new property here needs its
        ''' own Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EntityKey() As EntityKey
            Get
                Return Me.entityKeyField
            End Get
            Set
                ' The value is stored before the notification, so a PropertyChanged handler that
                ' reads EntityKey sees the new key. The event fires even when the same key is
                ' assigned again.
                Me.entityKeyField = value
                MyBase.RaisePropertyChanged("EntityKey")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Concrete reference type with no members of its own. It serializes as its own XML type
    ''' carrying only the inherited EntityKey, and I_ItemDetail uses it for M_BranchReference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EntityReferenceOfM_Branch
        Inherits EntityReference
    End Class

    ''' <summary>
    ''' Counterpart of EntityReferenceOfM_Branch for I_ItemDetail.I_ItemReference. It likewise adds
    ''' nothing beyond the inherited EntityKey.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class EntityReferenceOfI_Item
        Inherits EntityReference
    End Class

    ''' <summary>
    ''' Carries an array of I_ItemDetail records as one serializable object. Since it inherits only
    ''' from Object, it declares its own change notification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemDetailList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds Nothing until set. The setter stores the caller's array reference itself, so a
        ''' caller that keeps that reference shares the same array with this object.
        ''' </summary>
        Private itemDetailField() As I_ItemDetail

        ''' <summary>
        ''' XmlArray wraps the records in one ItemDetail element with a child per record. A Nothing
        ''' array writes no wrapper, while an empty array writes an empty one, so on reading these
        ''' come back as Nothing and as a zero-length array respectively.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ItemDetail() As I_ItemDetail()
            Get
                Return Me.itemDetailField
            End Get
            Set
                ' Only replacing the whole array raises ItemDetail. Changing an element inside the
                ' array raises nothing here, so listeners learn only of reassignment.
                Me.itemDetailField = value
                Me.RaisePropertyChanged("ItemDetail")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same notifier as RelatedEnd's, repeated because this class does not derive from
        ''' RelatedEnd.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Detail record that combines the ItemId and BranchID keys with pricing, quantity and status
    ''' values, audit user and date fields, and reference objects for the item and the branch. Each
    ''' setter notifies through MyBase, so the EntityObject chain must supply RaisePropertyChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class I_ItemDetail
        Inherits EntityObject

        ''' <summary>
        ''' String keys default to Nothing. Their elements are not marked IsNullable, so a Nothing
        ''' value is left out of the XML rather than written as nil.
        ''' </summary>
        Private itemIdField As String

        Private branchIDField As String

        ''' <summary>
        ''' Nullable fields keep "not set" apart from zero. Their elements carry IsNullable, so
        ''' Nothing is written as an element with xsi:nil="true" instead of being dropped, and it
        ''' reads back as Nothing.
        ''' </summary>
        Private cOGSField As System.Nullable(Of Double)

        Private qtyMinField As System.Nullable(Of Double)

        Private qtyMaxField As System.Nullable(Of Double)

        Private persentaseMarginField As System.Nullable(Of Double)

        Private marginField As System.Nullable(Of Double)

        Private sellingPriceField As System.Nullable(Of Double)

        ''' <summary>
        ''' Status values are nullable Short, so Nothing, 0 and any other Short are distinct states,
        ''' and no range is enforced on assignment.
        ''' </summary>
        Private stsSOField As System.Nullable(Of Short)

        Private stsPOField As System.Nullable(Of Short)

        Private stsActiveField As System.Nullable(Of Short)

        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Unlike the nullable fields above, these Double fields cannot be empty. An unassigned
        ''' value is 0 and is serialized as 0, so a reader cannot tell a missing figure from a real
        ''' zero.
        ''' </summary>
        Private qtySales1Field As Double

        Private qtySales2Field As Double

        Private qtySales3Field As Double

        Private qtySales4Field As Double

        Private qtyDemandField As Double

        Private stdDevField As Double

        Private qtySafetyField As Double

        Private idxSeasonalField As Double

        Private qtySeasonalField As Double

        Private refDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Plain Integer, so it reads as 0 when never set, unlike the nullable SCD below.
        ''' </summary>
        Private directSupplyField As Integer

        Private exportedFileNoField As String

        Private uploadDateTimeField As System.Nullable(Of Date)

        ''' <summary>
        ''' Nullable Integer with IsNullable on its element, so an unset SCD travels as nil rather
        ''' than as 0.
        ''' </summary>
        Private sCDField As System.Nullable(Of Integer)

        ''' <summary>
        ''' The reference objects start as Nothing. Their elements lack IsNullable, so an unset
        ''' reference is omitted from the XML rather than written as nil.
        ''' </summary>
        Private i_ItemReferenceField As EntityReferenceOfI_Item

        Private m_BranchReferenceField As EntityReferenceOfM_Branch

        ''' <summary>
        ''' Order values 0 to 30 fix this type's child element sequence. Inserting a property means
        ''' choosing an unused Order, and renumbering changes the XML layout that readers expect.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                MyBase.RaisePropertyChanged("ItemId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                MyBase.RaisePropertyChanged("BranchID")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable true pairs with the Nullable(Of Double) type. A COGS of Nothing is written as
        ''' a nil element, and a nil element reads back as Nothing rather than 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property COGS() As System.Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set
                Me.cOGSField = value
                MyBase.RaisePropertyChanged("COGS")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property QtyMin() As System.Nullable(Of Double)
            Get
                Return Me.qtyMinField
            End Get
            Set
                Me.qtyMinField = value
                MyBase.RaisePropertyChanged("QtyMin")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property QtyMax() As System.Nullable(Of Double)
            Get
                Return Me.qtyMaxField
            End Get
            Set
                Me.qtyMaxField = value
                MyBase.RaisePropertyChanged("QtyMax")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property PersentaseMargin() As System.Nullable(Of Double)
            Get
                Return Me.persentaseMarginField
            End Get
            Set
                Me.persentaseMarginField = value
                MyBase.RaisePropertyChanged("PersentaseMargin")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Margin() As System.Nullable(Of Double)
            Get
                Return Me.marginField
            End Get
            Set
                Me.marginField = value
                MyBase.RaisePropertyChanged("Margin")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property SellingPrice() As System.Nullable(Of Double)
            Get
                Return Me.sellingPriceField
            End Get
            Set
                Me.sellingPriceField = value
                MyBase.RaisePropertyChanged("SellingPrice")
            End Set
        End Property

        ''' <summary>
        ''' StsSO, StsPO and StsActive share one pattern: the setter stores any Short or Nothing
        ''' without a check, then notifies.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property StsSO() As System.Nullable(Of Short)
            Get
                Return Me.stsSOField
            End Get
            Set
                Me.stsSOField = value
                MyBase.RaisePropertyChanged("StsSO")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property StsPO() As System.Nullable(Of Short)
            Get
                Return Me.stsPOField
            End Get
            Set
                Me.stsPOField = value
                MyBase.RaisePropertyChanged("StsPO")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property StsActive() As System.Nullable(Of Short)
            Get
                Return Me.stsActiveField
            End Get
            Set
                Me.stsActiveField = value
                MyBase.RaisePropertyChanged("StsActive")
            End Set
        End Property

        ''' <summary>
        ''' EntryUser with EntryDate and UpdateUser with UpdateDate are plain settable values.
        ''' Nothing in this class stamps them, so they hold only what the caller or the deserializer
        ''' assigns.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                MyBase.RaisePropertyChanged("EntryUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                MyBase.RaisePropertyChanged("EntryDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                MyBase.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                MyBase.RaisePropertyChanged("UpdateDate")
            End Set
        End Property

        ''' <summary>
        ''' Orders 15 to 23 are non-nullable Doubles. Assigning a value equal to the current one
        ''' still raises PropertyChanged, because setters never compare the old and new values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property QtySales1() As Double
            Get
                Return Me.qtySales1Field
            End Get
            Set
                Me.qtySales1Field = value
                MyBase.RaisePropertyChanged("QtySales1")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property QtySales2() As Double
            Get
                Return Me.qtySales2Field
            End Get
            Set
                Me.qtySales2Field = value
                MyBase.RaisePropertyChanged("QtySales2")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property QtySales3() As Double
            Get
                Return Me.qtySales3Field
            End Get
            Set
                Me.qtySales3Field = value
                MyBase.RaisePropertyChanged("QtySales3")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property QtySales4() As Double
            Get
                Return Me.qtySales4Field
            End Get
            Set
                Me.qtySales4Field = value
                MyBase.RaisePropertyChanged("QtySales4")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property QtyDemand() As Double
            Get
                Return Me.qtyDemandField
            End Get
            Set
                Me.qtyDemandField = value
                MyBase.RaisePropertyChanged("QtyDemand")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property StdDev() As Double
            Get
                Return Me.stdDevField
            End Get
            Set
                Me.stdDevField = value
                MyBase.RaisePropertyChanged("StdDev")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property QtySafety() As Double
            Get
                Return Me.qtySafetyField
            End Get
            Set
                Me.qtySafetyField = value
                MyBase.RaisePropertyChanged("QtySafety")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property IdxSeasonal() As Double
            Get
                Return Me.idxSeasonalField
            End Get
            Set
                Me.idxSeasonalField = value
                MyBase.RaisePropertyChanged("IdxSeasonal")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property QtySeasonal() As Double
            Get
                Return Me.qtySeasonalField
            End Get
            Set
                Me.qtySeasonalField = value
                MyBase.RaisePropertyChanged("QtySeasonal")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=24)>  _
        Public Property RefDate() As System.Nullable(Of Date)
            Get
                Return Me.refDateField
            End Get
            Set
                Me.refDateField = value
                MyBase.RaisePropertyChanged("RefDate")
            End Set
        End Property

        ''' <summary>
        ''' DirectSupply has no IsNullable and a plain Integer type, so the element has to hold a
        ''' number when it is read back. An empty or nil element cannot be read into it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property DirectSupply() As Integer
            Get
                Return Me.directSupplyField
            End Get
            Set
                Me.directSupplyField = value
                MyBase.RaisePropertyChanged("DirectSupply")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = value
                MyBase.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=27)>  _
        Public Property UploadDateTime() As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = value
                MyBase.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=28)>  _
        Public Property SCD() As System.Nullable(Of Integer)
            Get
                Return Me.sCDField
            End Get
            Set
                Me.sCDField = value
                MyBase.RaisePropertyChanged("SCD")
            End Set
        End Property

        ''' <summary>
        ''' Typed as EntityReferenceOfI_Item directly, so the serializer writes it under that type.
        ''' It is independent of ItemId, and nothing here keeps the two in step.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>  _
        Public Property I_ItemReference() As EntityReferenceOfI_Item
            Get
                Return Me.i_ItemReferenceField
            End Get
            Set
                Me.i_ItemReferenceField = value
                MyBase.RaisePropertyChanged("I_ItemReference")
            End Set
        End Property

        ''' <summary>
        ''' Stands apart from BranchID in the same way: setting one updates neither the other nor
        ''' its EntityKey.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>  _
        Public Property M_BranchReference() As EntityReferenceOfM_Branch
            Get
                Return Me.m_BranchReferenceField
            End Get
            Set
                Me.m_BranchReferenceField = value
                MyBase.RaisePropertyChanged("M_BranchReference")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps an array of M_Member records, built the same way as ItemDetailList, with its own
    ''' notifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class MemberDataList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds Nothing until assigned, and the setter keeps the caller's array reference rather
        ''' than a copy.
        ''' </summary>
        Private membersField() As M_Member

        ''' <summary>
        ''' The lower-case property name becomes the wrapper element name exactly as written, so
        ''' renaming the property changes the XML layout.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property members() As M_Member()
            Get
                Return Me.membersField
            End Get
            Set
                Me.membersField = value
                ' The literal matches the lower-case property name, which is the name listeners
                ' have to compare against.
                Me.RaisePropertyChanged("members")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Groups one member-group header with its access rows. Groupheader and Groupdetails are
    ''' independent properties, and nothing here checks that each row's GroupMemberID equals the
    ''' header's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class MemberData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' A single header object that holds Nothing until set. When unset, it is omitted from the
        ''' XML because its element lacks IsNullable.
        ''' </summary>
        Private groupheaderField As M_GroupMember

        ''' <summary>
        ''' Array of access rows. Order 1 places its Groupdetails wrapper after the header element.
        ''' </summary>
        Private groupdetailsField() As M_AksesGroupMember

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Groupheader() As M_GroupMember
            Get
                Return Me.groupheaderField
            End Get
            Set
                Me.groupheaderField = value
                Me.RaisePropertyChanged("Groupheader")
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property Groupdetails() As M_AksesGroupMember()
            Get
                Return Me.groupdetailsField
            End Get
            Set
                Me.groupdetailsField = value
                Me.RaisePropertyChanged("Groupdetails")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Separate notifier because MemberData derives from Object. Edits made inside the header
        ''' or the rows raise events on those objects, not here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Header record for a member group: ID, name, a nullable default flag, and the same four audit
    ''' fields as I_ItemDetail, all notifying through the inherited RaisePropertyChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_GroupMember
        Inherits EntityObject

        Private groupMemberIDField As String

        Private groupMemberNameField As String

        ''' <summary>
        ''' Nullable Short like the status values of I_ItemDetail, so an unset StsDefault is
        ''' serialized as nil rather than 0.
        ''' </summary>
        Private stsDefaultField As System.Nullable(Of Short)

        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Orders 0 to 6 cover all seven properties of this type. A new property has to take an
        ''' Order that is not yet used.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                MyBase.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property GroupMemberName() As String
            Get
                Return Me.groupMemberNameField
            End Get
            Set
                Me.groupMemberNameField = value
                MyBase.RaisePropertyChanged("GroupMemberName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property StsDefault() As System.Nullable(Of Short)
            Get
                Return Me.stsDefaultField
            End Get
            Set
                Me.stsDefaultField = value
                MyBase.RaisePropertyChanged("StsDefault")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                MyBase.RaisePropertyChanged("EntryUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                MyBase.RaisePropertyChanged("EntryDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                MyBase.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                MyBase.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Row pairing an AccessGroupID with a GroupMemberID, plus update audit fields only. Unlike
    ''' M_GroupMember, it has no entry user or date.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_AksesGroupMember
        Inherits EntityObject

        Private accessGroupIDField As String

        Private groupMemberIDField As String

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccessGroupID() As String
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
                MyBase.RaisePropertyChanged("AccessGroupID")
            End Set
        End Property

        ''' <summary>
        ''' A plain string key, not a reference object. Any match with M_GroupMember.GroupMemberID
        ''' depends on whoever fills MemberData.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property GroupMemberID() As String
            Get
                Return Me.groupMemberIDField
            End Get
            Set
                Me.groupMemberIDField = value
                MyBase.RaisePropertyChanged("GroupMemberID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                MyBase.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                MyBase.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Outer wrapper. It holds MemberData entries, each with one M_GroupMember header and an
    ''' M_AksesGroupMember array, so the serialized XML forms a three-level tree.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class MemberGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private memberGroupField() As MemberData

        ''' <summary>
        ''' The lower-case memberGroup becomes the wrapper element name. Each array entry is written
        ''' as a nested MemberData element inside that wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property memberGroup() As MemberData()
            Get
                Return Me.memberGroupField
            End Get
            Set
                Me.memberGroupField = value
                Me.RaisePropertyChanged("memberGroup")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Reassigning memberGroup is the only thing that raises this event. Changes inside the
        ''' nested MemberData entries raise events on those entries instead.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
