' Defines the XML data shapes used for access groups and branch groups. XmlSerializer attributes
' give every property an element in a fixed order, all under one XML namespace. The wrapper
' classes nest the entity classes: AccessGroupList holds AccessGroupData items, each pairing one
' M_AksesGroup header with detail and member arrays. BranchGroupList holds BranchGroupData items,
' each pairing one M_BranchGroup header with M_BranchGrouping items, and BranchDetailList holds
' M_BranchDetail items. Every setter stores its value and then raises PropertyChanged under its
' own property name. The EntityObject-derived classes inherit that raising, while the wrapper
' classes declare it themselves.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' Carries one access-group header together with its detail and member arrays, so they
    ''' serialize as a single XML element. Nothing here checks that the detail items carry the
    ''' header's AccessGroupID. The namespace in XmlTypeAttribute must match the one on the other
    ''' side, or XmlSerializer will not bind the elements. DebuggerStepThrough makes the debugger
    ''' step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AccessGroupData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts as Nothing. Because its element has no IsNullable, a Nothing header is left out
        ''' of the XML and reads back as Nothing.
        ''' </summary>
        Private headerField As M_AksesGroup
        
        ''' <summary>
        ''' Held by reference: the getter hands out this same array, so changing one element in
        ''' place raises no PropertyChanged; only assigning a whole new array does.
        ''' </summary>
        Private detailsField() As M_AksesGroupDetail
        
        Private memberGroupsField() As M_AksesGroupMember
        
        ''' <summary>
        ''' The Order values fix the element sequence as header, details, memberGroups.
        ''' XmlSerializer rejects a type where some serialized members have Order and others do not,
        ''' so any new property needs its own Order value as well.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_AksesGroup
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' Raised after the field is stored, so a handler that reads header already sees
                ' the new value. It fires on every assignment, even when the same object is
                ' assigned again.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a details wrapper element holding one child per array item, each named after
        ''' its item type (M_AksesGroupDetail) by default. A Nothing array leaves the wrapper out,
        ''' and it reads back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As M_AksesGroupDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        ''' <summary>
        ''' Same array handling as details, with the wrapper named memberGroups and placed third
        ''' because of Order 2.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property memberGroups() As M_AksesGroupMember()
            Get
                Return Me.memberGroupsField
            End Get
            Set
                Me.memberGroupsField = value
                Me.RaisePropertyChanged("memberGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Only RaisePropertyChanged raises this event. RaiseEvent does nothing when no handler is
        ''' attached, so setters behave the same whether or not anything is bound.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name is passed through as given, so it must match the property's name exactly,
        ''' including case, for a binding to react.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Header record for an access group, serialized in Order 0 to 5. Its setters call
    ''' RaisePropertyChanged inherited from EntityObject, because this class declares neither the
    ''' method nor the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_AksesGroup
        Inherits EntityObject
        
        ''' <summary>
        ''' M_AksesGroupDetail has a property of the same name. The two stay in step only if the
        ''' caller sets both.
        ''' </summary>
        Private accessGroupIDField As String
        
        Private accessGroupNameField As String
        
        Private entryUserField As String
        
        ''' <summary>
        ''' The ? suffix makes this Nullable(Of Date), the same type as the property. Nothing means
        ''' no date, which is distinct from Date.MinValue.
        ''' </summary>
        Private entryDateField? As Date
        
        Private updateUserField As String
        
        Private updateDateField? As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccessGroupID() As String
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
                Me.RaisePropertyChanged("AccessGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AccessGroupName() As String
            Get
                Return Me.accessGroupNameField
            End Get
            Set
                Me.accessGroupNameField = value
                Me.RaisePropertyChanged("AccessGroupName")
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
        ''' With IsNullable true, a Nothing value is still written, as an element marked
        ''' xsi:nil="true". For example, EntryDate = Nothing yields an empty nil EntryDate element,
        ''' while EntryUser = Nothing drops the EntryUser element entirely.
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
        ''' Plain string without IsNullable, so Nothing omits the element. On reading, a missing
        ''' element leaves the property as Nothing.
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
                ' Like every setter here, this raises an event whether or not the value changed;
                ' assigning the same date twice raises two events.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One record per AccessGroupID and FormName pair, carrying seven nullable Integer values
    ''' (AccessView through AccessSpecial) plus update stamps, serialized in Order 0 to 10. Unlike
    ''' M_AksesGroup, it has no EntryUser or EntryDate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_AksesGroupDetail
        Inherits EntityObject
        
        Private accessGroupIDField As String
        
        Private formNameField As String
        
        ''' <summary>
        ''' Nullable, so Nothing and 0 stay distinct in memory and in the XML. Code that reads these
        ''' must handle HasValue = False separately from a zero value.
        ''' </summary>
        Private accessViewField? As Integer
        
        Private accessInsertField? As Integer
        
        Private accessUpdateField? As Integer
        
        Private accessDeleteField? As Integer
        
        Private accessPrintField? As Integer
        
        Private accessApproveField? As Integer
        
        Private accessSpecialField? As Integer
        
        Private updateUserField As String
        
        Private updateDateField? As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccessGroupID() As String
            Get
                Return Me.accessGroupIDField
            End Get
            Set
                Me.accessGroupIDField = value
                Me.RaisePropertyChanged("AccessGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FormName() As String
            Get
                Return Me.formNameField
            End Get
            Set
                Me.formNameField = value
                Me.RaisePropertyChanged("FormName")
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: AccessView = 1 writes an AccessView element with text 1, and AccessView =
        ''' Nothing writes a nil element. Reading that nil element back gives Nothing, not 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property AccessView() As System.Nullable(Of Integer)
            Get
                Return Me.accessViewField
            End Get
            Set
                Me.accessViewField = value
                Me.RaisePropertyChanged("AccessView")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property AccessInsert() As System.Nullable(Of Integer)
            Get
                Return Me.accessInsertField
            End Get
            Set
                Me.accessInsertField = value
                Me.RaisePropertyChanged("AccessInsert")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property AccessUpdate() As System.Nullable(Of Integer)
            Get
                Return Me.accessUpdateField
            End Get
            Set
                Me.accessUpdateField = value
                Me.RaisePropertyChanged("AccessUpdate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property AccessDelete() As System.Nullable(Of Integer)
            Get
                Return Me.accessDeleteField
            End Get
            Set
                Me.accessDeleteField = value
                Me.RaisePropertyChanged("AccessDelete")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property AccessPrint() As System.Nullable(Of Integer)
            Get
                Return Me.accessPrintField
            End Get
            Set
                Me.accessPrintField = value
                Me.RaisePropertyChanged("AccessPrint")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property AccessApprove() As System.Nullable(Of Integer)
            Get
                Return Me.accessApproveField
            End Get
            Set
                Me.accessApproveField = value
                Me.RaisePropertyChanged("AccessApprove")
            End Set
        End Property
        
        ''' <summary>
        ''' AccessSpecial is the last access value, at Order 8. A new value placed here means
        ''' renumbering UpdateUser and UpdateDate, which changes the element sequence the other side
        ''' must accept.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property AccessSpecial() As System.Nullable(Of Integer)
            Get
                Return Me.accessSpecialField
            End Get
            Set
                Me.accessSpecialField = value
                Me.RaisePropertyChanged("AccessSpecial")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing omits this element, while UpdateDate below is written as nil when Nothing. The
        ''' two stamps therefore differ in whether an empty value appears in the XML.
        ''' </summary>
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
    End Class
    
    ''' <summary>
    ''' Top-level container for a set of access groups. Its single array serializes as an
    ''' accessGroup wrapper holding AccessGroupData children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AccessGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each item is a full AccessGroupData with its own header and arrays. Nothing here stops
        ''' two items from sharing one AccessGroupID.
        ''' </summary>
        Private accessGroupField() As AccessGroupData
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property accessGroup() As AccessGroupData()
            Get
                Return Me.accessGroupField
            End Get
            Set
                Me.accessGroupField = value
                ' Fires only when the array reference is replaced, not when items inside it are
                ' changed.
                Me.RaisePropertyChanged("accessGroup")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs one branch-group header with the branch links that belong to it. It follows the same
    ''' pattern as AccessGroupData, minus the member array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchGroupData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, as with AccessGroupData.header.
        ''' </summary>
        Private headerField As M_BranchGroup
        
        ''' <summary>
        ''' Each M_BranchGrouping also carries a BranchGroupID. As with access groups, matching it
        ''' to the header's value is left to the caller.
        ''' </summary>
        Private branchesField() As M_BranchGrouping
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As M_BranchGroup
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a branches wrapper with one M_BranchGrouping child per item, after header
        ''' because of Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property branches() As M_BranchGrouping()
            Get
                Return Me.branchesField
            End Get
            Set
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Header record for a branch group, serialized in Order 0 to 10. It holds three nullable
    ''' Double amounts, entry and update stamps, and two nullable Short values. Its setters call the
    ''' RaisePropertyChanged inherited from EntityObject.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_BranchGroup
        Inherits EntityObject
        
        Private branchGroupIDField As String
        
        Private branchGroupNameField As String
        
        ''' <summary>
        ''' Binary floating point, so a value such as 0.1 is held approximately. Compare these
        ''' values with a tolerance, not for exact equality.
        ''' </summary>
        Private serviceChargeField? As Double
        
        Private pPNField? As Double
        
        Private pB1Field? As Double
        
        Private entryUserField As String
        
        Private entryDateField? As Date
        
        Private updateUserField As String
        
        Private updateDateField? As Date
        
        ''' <summary>
        ''' Nullable Short, so a set value must lie between -32768 and 32767. A larger number in the
        ''' incoming XML makes deserialization fail.
        ''' </summary>
        Private stsQueueField? As Short
        
        Private stsIsmartField? As Short
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchGroupID() As String
            Get
                Return Me.branchGroupIDField
            End Get
            Set
                Me.branchGroupIDField = value
                Me.RaisePropertyChanged("BranchGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchGroupName() As String
            Get
                Return Me.branchGroupNameField
            End Get
            Set
                Me.branchGroupNameField = value
                Me.RaisePropertyChanged("BranchGroupName")
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: ServiceCharge = Nothing writes a nil element, while ServiceCharge = 0
        ''' writes the text 0. Readers therefore see the difference between no value and zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
        Public Property ServiceCharge() As System.Nullable(Of Double)
            Get
                Return Me.serviceChargeField
            End Get
            Set
                Me.serviceChargeField = value
                Me.RaisePropertyChanged("ServiceCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property PPN() As System.Nullable(Of Double)
            Get
                Return Me.pPNField
            End Get
            Set
                Me.pPNField = value
                Me.RaisePropertyChanged("PPN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property PB1() As System.Nullable(Of Double)
            Get
                Return Me.pB1Field
            End Get
            Set
                Me.pB1Field = value
                Me.RaisePropertyChanged("PB1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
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
        ''' StsQueue and StsIsmart come last, at Order 9 and 10. A new property can take Order 11
        ''' without shifting the existing element sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property StsQueue() As System.Nullable(Of Short)
            Get
                Return Me.stsQueueField
            End Get
            Set
                Me.stsQueueField = value
                Me.RaisePropertyChanged("StsQueue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property StsIsmart() As System.Nullable(Of Short)
            Get
                Return Me.stsIsmartField
            End Get
            Set
                Me.stsIsmartField = value
                Me.RaisePropertyChanged("StsIsmart")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Links one BranchID to one BranchGroupID. It carries only update stamps, with no entry
    ''' stamps, and serializes in Order 0 to 3. Nothing here prevents the same BranchID from
    ''' appearing under more than one group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_BranchGrouping
        Inherits EntityObject
        
        Private branchGroupIDField As String
        
        Private branchIDField As String
        
        Private updateUserField As String
        
        Private updateDateField? As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BranchGroupID() As String
            Get
                Return Me.branchGroupIDField
            End Get
            Set
                ' Stores and then raises, so a handler that regroups items sees the new
                ' BranchGroupID.
                Me.branchGroupIDField = value
                Me.RaisePropertyChanged("BranchGroupID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level container for branch groups. Its branchGroup array serializes as a wrapper holding
    ''' BranchGroupData children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchGroupList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Replacing this array raises PropertyChanged, but editing a BranchGroupData inside it
        ''' raises only that item's own events.
        ''' </summary>
        Private branchGroupField() As BranchGroupData
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property branchGroup() As BranchGroupData()
            Get
                Return Me.branchGroupField
            End Get
            Set
                Me.branchGroupField = value
                Me.RaisePropertyChanged("branchGroup")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Top-level container holding a flat array of M_BranchDetail items under a branchDetail
    ''' wrapper element. It has no header, unlike the group data classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchDetailList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until set; a Nothing array leaves the wrapper element out of the XML.
        ''' </summary>
        Private branchDetailField() As M_BranchDetail
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property branchDetail() As M_BranchDetail()
            Get
                Return Me.branchDetailField
            End Get
            Set
                Me.branchDetailField = value
                Me.RaisePropertyChanged("branchDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
