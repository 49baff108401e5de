' Defines the records exchanged with a web service as XML: branch, branch detail, sub-region and
' region rows, wrappers holding arrays of them, and a ping message that pairs a branch status
' record with a device record. Each class keeps its state in private fields and exposes it through
' public properties. Each setter stores the value and then raises PropertyChanged with the
' property's own name. Record classes get the raiser from their base EntityObject, while the list
' and ping wrappers implement INotifyPropertyChanged themselves. Each property's XmlElement or
' XmlArray Order fixes where it appears in the XML.
Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_BranchDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' ID is a plain Integer, so it is always written; an instance whose ID was never assigned
        ''' sends 0, and XML lacking the element also reads back as 0.
        ''' </summary>
        Private idField As Integer
        
        Private branchWarehouseIDField As String
        
        Private branchStoreIDField As String
        
        Private updateUserField As String
        
        ''' <summary>
        ''' UpdateDate and the seven weekday fields are marked IsNullable in their XmlElement
        ''' attributes, so Nothing is written as an empty element flagged xsi:nil rather than
        ''' dropped, and it reads back as Nothing.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        Private mondayField As System.Nullable(Of Integer)
        
        Private tuesdayField As System.Nullable(Of Integer)
        
        Private wednesdayField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The field and property use the name Thurday; the XML element name and the
        ''' PropertyChanged string both come from that exact spelling, so the wire format and any
        ''' binding path by name depend on it staying as it is.
        ''' </summary>
        Private thurdayField As System.Nullable(Of Integer)
        
        Private fridayField As System.Nullable(Of Integer)
        
        Private saturdayField As System.Nullable(Of Integer)
        
        Private sundayField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Orders 0 through 11 fix the element sequence for this class, and once any member uses
        ''' Order, XmlSerializer requires it on every serialized member, so a new property here
        ''' needs its own Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' The value is stored before notifying, so a handler that reads ID during
                ' PropertyChanged already sees the new value; every setter in this file keeps that
                ' order.
                Me.idField = value
                ' RaisePropertyChanged is not declared here, so it comes from EntityObject; the
                ' literal must match the property name exactly, because listeners filtering on
                ' PropertyName compare against this string.
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        ''' <summary>
        ''' String properties carry no IsNullable flag, so a Nothing value is left out of the XML
        ''' entirely, and a missing element deserializes back to Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BranchWarehouseID() As String
            Get
                Return Me.branchWarehouseIDField
            End Get
            Set
                Me.branchWarehouseIDField = value
                Me.RaisePropertyChanged("BranchWarehouseID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchStoreID() As String
            Get
                Return Me.branchStoreIDField
            End Get
            Set
                Me.branchStoreIDField = value
                Me.RaisePropertyChanged("BranchStoreID")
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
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
        ''' With the seven days as elements 5 through 11, a record where only Monday is set to 1
        ''' still writes all seven elements, six of them as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
        Public Property Monday() As System.Nullable(Of Integer)
            Get
                Return Me.mondayField
            End Get
            Set
                Me.mondayField = value
                Me.RaisePropertyChanged("Monday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
        Public Property Tuesday() As System.Nullable(Of Integer)
            Get
                Return Me.tuesdayField
            End Get
            Set
                Me.tuesdayField = value
                Me.RaisePropertyChanged("Tuesday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property Wednesday() As System.Nullable(Of Integer)
            Get
                Return Me.wednesdayField
            End Get
            Set
                Me.wednesdayField = value
                Me.RaisePropertyChanged("Wednesday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property Thurday() As System.Nullable(Of Integer)
            Get
                Return Me.thurdayField
            End Get
            Set
                Me.thurdayField = value
                Me.RaisePropertyChanged("Thurday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property Friday() As System.Nullable(Of Integer)
            Get
                Return Me.fridayField
            End Get
            Set
                Me.fridayField = value
                Me.RaisePropertyChanged("Friday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
        Public Property Saturday() As System.Nullable(Of Integer)
            Get
                Return Me.saturdayField
            End Get
            Set
                Me.saturdayField = value
                Me.RaisePropertyChanged("Saturday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
        Public Property Sunday() As System.Nullable(Of Integer)
            Get
                Return Me.sundayField
            End Get
            Set
                Me.sundayField = value
                Me.RaisePropertyChanged("Sunday")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps an array of M_Branch records for transport. Unlike the record classes it inherits
    ''' Object and implements INotifyPropertyChanged itself, declaring its own event and raiser.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BranchList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The array is kept by reference: the setter stores the caller's array, so changing an
        ''' element inside it raises no notification; only assigning a whole array does.
        ''' </summary>
        Private branchField() As M_Branch
        
        ''' <summary>
        ''' XmlArray writes a wrapper element named branch with one child per item, named after the
        ''' item type; a Nothing array leaves the wrapper out, while an empty array writes the
        ''' wrapper with no children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property branch() As M_Branch()
            Get
                Return Me.branchField
            End Get
            Set
                Me.branchField = value
                Me.RaisePropertyChanged("branch")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with Implements so anything looking for INotifyPropertyChanged finds this
        ''' event; the sender passed with it is always this instance.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class or a subclass can signal a change. RaiseEvent has no
        ''' effect when no handler is attached, so setting the property before anyone subscribes
        ''' just stores the value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one branch master row: identifier, name and type, address and contact lines, an active
    ''' flag, a sub-region identifier, audit fields, a lead time and a tax flag, written as elements
    ''' 0 through 18.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_Branch
        Inherits EntityObject
        
        ''' <summary>
        ''' Other classes here also hold branch identifiers as plain strings
        ''' (X_BranchPing2.BranchId, X_Device.BranchID); nothing in this file links or checks them
        ''' against this value.
        ''' </summary>
        Private branchIdField As String
        
        Private branchNameField As String
        
        Private branchTypeField As String
        
        Private addressField As String
        
        Private phone1Field As String
        
        Private phone2Field As String
        
        Private fax1Field As String
        
        Private fax2Field As String
        
        ''' <summary>
        ''' Active is an optional Integer rather than a Boolean, so any integer or nil can arrive;
        ''' this class leaves its meaning to callers.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)
        
        Private pICField As String
        
        ''' <summary>
        ''' Shares its name and type with M_SubRegion.SubRegionID; any join between the two is made
        ''' by callers comparing strings.
        ''' </summary>
        Private subRegionIDField As String
        
        Private emailField As String
        
        Private branchCategoryField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' LeadTime and FreeTax are not nullable, so they are always written and default to 0 when
        ''' never set.
        ''' </summary>
        Private leadTimeField As Integer
        
        ''' <summary>
        ''' FreeTax is a Short, so it holds only -32768 to 32767; an incoming value outside that
        ''' range makes deserialization fail instead of truncating.
        ''' </summary>
        Private freeTaxField As Short
        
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
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BranchType() As String
            Get
                Return Me.branchTypeField
            End Get
            Set
                Me.branchTypeField = value
                Me.RaisePropertyChanged("BranchType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                Me.phone1Field = value
                Me.RaisePropertyChanged("Phone1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Phone2() As String
            Get
                Return Me.phone2Field
            End Get
            Set
                Me.phone2Field = value
                Me.RaisePropertyChanged("Phone2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Fax1() As String
            Get
                Return Me.fax1Field
            End Get
            Set
                Me.fax1Field = value
                Me.RaisePropertyChanged("Fax1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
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
        ''' Because Active is written as nil when Nothing, a receiver can tell "not given" apart
        ''' from an explicit 0, unlike LeadTime.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property PIC() As String
            Get
                Return Me.pICField
            End Get
            Set
                Me.pICField = value
                Me.RaisePropertyChanged("PIC")
            End Set
        End Property
        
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
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property BranchCategory() As String
            Get
                Return Me.branchCategoryField
            End Get
            Set
                Me.branchCategoryField = value
                Me.RaisePropertyChanged("BranchCategory")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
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
        ''' EntryDate and UpdateDate are written as nil when Nothing, whereas EntryUser and
        ''' UpdateUser are simply omitted, so an empty audit pair serializes as one nil element and
        ''' one missing element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>  _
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
        ''' A record read from XML without a LeadTime element keeps the default 0, which cannot be
        ''' told apart from a sent 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property LeadTime() As Integer
            Get
                Return Me.leadTimeField
            End Get
            Set
                Me.leadTimeField = value
                Me.RaisePropertyChanged("LeadTime")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer calls these setters while reading, so deserializing an M_Branch raises
        ''' PropertyChanged once for each element it reads.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property FreeTax() As Short
            Get
                Return Me.freeTaxField
            End Get
            Set
                Me.freeTaxField = value
                Me.RaisePropertyChanged("FreeTax")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same wrapper pattern as BranchList, here for M_SubRegion records under a subregion element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class SubRegionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stored by reference like BranchList's array; only replacing the whole array raises
        ''' subregion.
        ''' </summary>
        Private subregionField() As M_SubRegion
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property subregion() As M_SubRegion()
            Get
                Return Me.subregionField
            End Get
            Set
                Me.subregionField = value
                Me.RaisePropertyChanged("subregion")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises PropertyChanged on this wrapper only; changes to a property of an M_SubRegion in
        ''' the array are reported by that record, not here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One sub-region row: its identifier, a name, a region identifier, and the entry and update
    ''' audit fields, in element order 0 through 6.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_SubRegion
        Inherits EntityObject
        
        Private subRegionIDField As String
        
        Private subRegionNameField As String
        
        ''' <summary>
        ''' RegionID has the same name and type as M_Region.RegionID; matching the two is left to
        ''' callers.
        ''' </summary>
        Private regionIDField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SubRegionID() As String
            Get
                Return Me.subRegionIDField
            End Get
            Set
                Me.subRegionIDField = value
                Me.RaisePropertyChanged("SubRegionID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SubRegionName() As String
            Get
                Return Me.subRegionNameField
            End Get
            Set
                Me.subRegionNameField = value
                Me.RaisePropertyChanged("SubRegionName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RegionID() As String
            Get
                Return Me.regionIDField
            End Get
            Set
                Me.regionIDField = value
                Me.RaisePropertyChanged("RegionID")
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
        
        ''' <summary>
        ''' Same nil behaviour as the other nullable audit dates in this file: Nothing goes out as
        ''' an xsi:nil element.
        ''' </summary>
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
    End Class
    
    ''' <summary>
    ''' Same wrapper pattern again, carrying M_Region records under a region element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RegionList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Held by reference, as in the other list wrappers; a Nothing array omits the region
        ''' element from the XML.
        ''' </summary>
        Private regionField() As M_Region
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property region() As M_Region()
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
                Me.RaisePropertyChanged("region")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Identical to the raisers in the other wrappers; each wrapper declares its own because
        ''' these classes share no base type that supplies one.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Region row with an identifier, a name and the audit fields; with no parent identifier, the
    ''' audit fields start at Order 2 here instead of 3 as in M_SubRegion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_Region
        Inherits EntityObject
        
        Private regionIDField As String
        
        Private regionNameField As String
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RegionID() As String
            Get
                Return Me.regionIDField
            End Get
            Set
                Me.regionIDField = value
                Me.RaisePropertyChanged("RegionID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RegionName() As String
            Get
                Return Me.regionNameField
            End Get
            Set
                Me.regionNameField = value
                Me.RaisePropertyChanged("RegionName")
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
    End Class
    
    ''' <summary>
    ''' Carries one branch status record and one device record together as a single message. It
    ''' reports only replacement of the whole ping or device object; edits inside them raise events
    ''' on those objects, which PingData does not pass on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PingData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Either part may be Nothing; neither XmlElement sets IsNullable, so a Nothing part is
        ''' left out of the XML and a receiver may get a PingData with only one part filled.
        ''' </summary>
        Private pingField As X_BranchPing2
        
        Private deviceField As X_Device
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ping() As X_BranchPing2
            Get
                Return Me.pingField
            End Get
            Set
                Me.pingField = value
                Me.RaisePropertyChanged("ping")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property device() As X_Device
            Get
                Return Me.deviceField
            End Get
            Set
                Me.deviceField = value
                Me.RaisePropertyChanged("device")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A branch status record: branch identifier, time of the last ping, two version strings,
    ''' UpdSQL text and two backup markers; every member except LastPing is a string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class X_BranchPing2
        Inherits EntityObject
        
        Private branchIdField As String
        
        ''' <summary>
        ''' LastPing is the only date here and is Nullable with IsNullable, so a branch with no
        ''' recorded ping sends an xsi:nil element rather than a default date.
        ''' </summary>
        Private lastPingField As System.Nullable(Of Date)
        
        Private pOSVerField As String
        
        Private imExVerField As String
        
        ''' <summary>
        ''' UpdSQL is held as text; nothing in this class parses or runs it, so its content passes
        ''' through serialization unchanged.
        ''' </summary>
        Private updSQLField As String
        
        ''' <summary>
        ''' Both backup fields are strings, not dates, so whatever format the sender uses is kept as
        ''' given, with no parsing or validation.
        ''' </summary>
        Private lAST_BACKUP_FDField As String
        
        Private lAST_BACKUP_LOCALField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
        Public Property LastPing() As System.Nullable(Of Date)
            Get
                Return Me.lastPingField
            End Get
            Set
                Me.lastPingField = value
                Me.RaisePropertyChanged("LastPing")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property POSVer() As String
            Get
                Return Me.pOSVerField
            End Get
            Set
                Me.pOSVerField = value
                Me.RaisePropertyChanged("POSVer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ImExVer() As String
            Get
                Return Me.imExVerField
            End Get
            Set
                Me.imExVerField = value
                Me.RaisePropertyChanged("ImExVer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UpdSQL() As String
            Get
                Return Me.updSQLField
            End Get
            Set
                Me.updSQLField = value
                Me.RaisePropertyChanged("UpdSQL")
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is taken from the property name as written, underscores and capitals
        ''' included, so the XML element is exactly LAST_BACKUP_FD.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property LAST_BACKUP_FD() As String
            Get
                Return Me.lAST_BACKUP_FDField
            End Get
            Set
                Me.lAST_BACKUP_FDField = value
                Me.RaisePropertyChanged("LAST_BACKUP_FD")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property LAST_BACKUP_LOCAL() As String
            Get
                Return Me.lAST_BACKUP_LOCALField
            End Get
            Set
                Me.lAST_BACKUP_LOCALField = value
                Me.RaisePropertyChanged("LAST_BACKUP_LOCAL")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Device record with a serial number, a branch identifier, a TVID string and an update time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class X_Device
        Inherits EntityObject
        
        Private serialNoField As String
        
        Private branchIDField As String
        
        Private tVIDField As String
        
        ''' <summary>
        ''' Unlike the audit dates elsewhere, this is a plain Date, so it is always written; an
        ''' unset value goes out as the minimum Date value, and XML lacking the element also leaves
        ''' it at that minimum.
        ''' </summary>
        Private updateDateField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SerialNo() As String
            Get
                Return Me.serialNoField
            End Get
            Set
                Me.serialNoField = value
                Me.RaisePropertyChanged("SerialNo")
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
        Public Property TVID() As String
            Get
                Return Me.tVIDField
            End Get
            Set
                Me.tVIDField = value
                Me.RaisePropertyChanged("TVID")
            End Set
        End Property
        
        ''' <summary>
        ''' With a value type and no IsNullable, a sender has no way to express a missing update
        ''' time through this property; any value present is taken as real.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property UpdateDate() As Date
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
    
End Namespace
