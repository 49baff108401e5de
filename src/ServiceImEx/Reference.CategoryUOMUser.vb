Option Strict On
Option Explicit On


Namespace ServiceImEx
    
    ''' <summary>
    ''' ItemCategoryList holds a single array of category rows. DebuggerStepThrough makes the
    ''' debugger step over these trivial accessors, and DesignerCategory "code" makes the IDE open
    ''' the class as code rather than in a designer.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemCategoryList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for itemCategory, Nothing until a caller or the deserializer sets it. With
        ''' XmlArray it is written as an &lt;itemCategory&gt; wrapper with one
        ''' &lt;I_ItemCategory&gt; child per element, because the item name defaults to the type
        ''' name. A Nothing array is left out, and an empty array gives an empty wrapper.
        ''' </summary>
        Private itemCategoryField() As I_ItemCategory
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute([Order]:=0)>  _
        Public Property itemCategory() As I_ItemCategory()
            Get
                ' Returns the stored array itself rather than a copy, so replacing an element in
                ' place raises no PropertyChanged. Only assigning a whole new array notifies
                ' listeners.
                Return Me.itemCategoryField
            End Get
            Set
                ' The field is written before the notification so that handlers reading
                ' itemCategory see the new array.
                Me.itemCategoryField = value
                ' There is no equality check, so assigning the same array again still raises the
                ' event. The literal name must match the property name for bound listeners to
                ' refresh.
                Me.RaisePropertyChanged("itemCategory")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared to satisfy INotifyPropertyChanged. Binding code subscribes here to learn which
        ''' property changed.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that a derived class can report changes to its own properties through the
        ''' same event. Each setter passes its name as a string literal, so renaming a property
        ''' means editing that literal too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent in Visual Basic does nothing when no handler is attached, so setters
            ' running during deserialization need no null check.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class I_ItemCategory
        Inherits EntityObject
        
        ''' <summary>
        ''' I_ItemCategory keeps each value in a private field and exposes it through a property
        ''' with Order 0 to 6. That sequence fixes the element order in the XML, so reordering the
        ''' values changes the message layout. Setters call RaisePropertyChanged inherited from
        ''' EntityObject.
        ''' </summary>
        Private categoryIDField As String
        
        Private categoryNameField As String
        
        ''' <summary>
        ''' CategoryType is a plain string here. No code in this class ties it to the CategoryType
        ''' of an I_ItemCategoryType row, so consistency between the two rests with callers.
        ''' </summary>
        Private categoryTypeField As String
        
        Private entryUserField As String
        
        ''' <summary>
        ''' A Nullable(Of Date) marked IsNullable. When it holds Nothing, XmlSerializer writes
        ''' &lt;EntryDate xsi:nil="true" /&gt; instead of dropping the element. The String fields,
        ''' which carry no IsNullable, are simply omitted when Nothing.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property CategoryID() As String
            Get
                Return Me.categoryIDField
            End Get
            Set
                Me.categoryIDField = value
                ' Stores the value before notifying, the same pattern every property in this file
                ' follows.
                Me.RaisePropertyChanged("CategoryID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=1)>  _
        Public Property CategoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
                Me.RaisePropertyChanged("CategoryName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=2)>  _
        Public Property CategoryType() As String
            Get
                Return Me.categoryTypeField
            End Get
            Set
                Me.categoryTypeField = value
                Me.RaisePropertyChanged("CategoryType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=3)>  _
        Public Property EntryUser() As String
            Get
                Return Me.entryUserField
            End Get
            Set
                Me.entryUserField = value
                ' EntryUser and UpdateUser are free-form strings. The class does not check them
                ' against any user row.
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=4)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                ' Once any member carries an Order, XmlSerializer requires an Order on every
                ' serialized member of the type. A new property therefore needs its own Order
                ' value, or serialization of the type fails.
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=5)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=6)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' Setting UpdateDate to Nothing still raises a notification and later serializes
                ' as a nil element.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemCategoryTypeList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ItemCategoryTypeList follows the same wrapper pattern as ItemCategoryList. It is written
        ''' as &lt;itemCategoryType&gt; containing one &lt;I_ItemCategoryType&gt; per element.
        ''' </summary>
        Private itemCategoryTypeField() As I_ItemCategoryType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute([Order]:=0)>  _
        Public Property itemCategoryType() As I_ItemCategoryType()
            Get
                ' Hands back the live array, so element edits by callers bypass notification.
                Return Me.itemCategoryTypeField
            End Get
            Set
                Me.itemCategoryTypeField = value
                ' Raised after every assignment, including Nothing or the current array.
                Me.RaisePropertyChanged("itemCategoryType")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Delivers the event to this wrapper's own subscribers, separate from any
            ' notifications the contained rows raise.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class I_ItemCategoryType
        Inherits EntityObject
        
        ''' <summary>
        ''' I_ItemCategoryType uses Order 0 to 5 for its six properties, starting with CategoryType
        ''' followed by CategoryTypeName.
        ''' </summary>
        Private categoryTypeField As String
        
        Private categoryTypeNameField As String
        
        Private entryUserField As String
        
        ''' <summary>
        ''' IsNullable on this Nullable(Of Date) turns Nothing into an xsi:nil element in the
        ''' output.
        ''' </summary>
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property CategoryType() As String
            Get
                Return Me.categoryTypeField
            End Get
            Set
                Me.categoryTypeField = value
                ' The literal "CategoryType" matches the property name, and listeners rely on that
                ' match.
                Me.RaisePropertyChanged("CategoryType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=1)>  _
        Public Property CategoryTypeName() As String
            Get
                Return Me.categoryTypeNameField
            End Get
            Set
                Me.categoryTypeNameField = value
                ' No validation runs here, so an empty or Nothing name is accepted as is.
                Me.RaisePropertyChanged("CategoryTypeName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=2)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=3)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                ' Assigning the same date again still raises the notification.
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=4)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=5)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' Notifies through EntityObject, like the other row classes in this file.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UOMList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for UOMList.uom. The wrapper element is &lt;uom&gt;, and each item is
        ''' written as &lt;I_UnitOfMeasure&gt;. XML names are case-sensitive, so this &lt;uom&gt;
        ''' wrapper is distinct from the &lt;UOM&gt; element inside each row.
        ''' </summary>
        Private uomField() As I_UnitOfMeasure
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute([Order]:=0)>  _
        Public Property uom() As I_UnitOfMeasure()
            Get
                ' Returns the stored reference, so callers share the same array instance.
                Return Me.uomField
            End Get
            Set
                Me.uomField = value
                ' Fires even when the new array equals the old one.
                Me.RaisePropertyChanged("uom")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same raising helper as the other wrappers, scoped to this class's own event.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class I_UnitOfMeasure
        Inherits EntityObject
        
        ''' <summary>
        ''' I_UnitOfMeasure carries only three values, UOM then UpdateUser then UpdateDate, at Order
        ''' 0 to 2. It has no entry fields, unlike the category classes.
        ''' </summary>
        Private uOMField As String
        
        Private updateUserField As String
        
        ''' <summary>
        ''' Nothing serializes as &lt;UpdateDate xsi:nil="true" /&gt;, because of IsNullable on the
        ''' property.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = value
                ' The notification name "UOM" must keep the property's exact casing for listeners
                ' that compare names.
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=1)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=2)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' Stores the value first so that handlers read the updated date.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UserData
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' UserData.header is a single M_User, not an array, so XmlElement writes it directly as
        ''' &lt;header&gt; with M_User's fields as its children.
        ''' </summary>
        Private headerField As M_User
        
        ''' <summary>
        ''' With XmlArray, a UserData holding one header, two branches and one group serializes in
        ''' Order sequence. That is &lt;header&gt;…&lt;/header&gt;, then &lt;branches&gt; with two
        ''' &lt;M_UserBranch&gt; children, then &lt;accessGroups&gt; with one
        ''' &lt;M_UserAccessGroup&gt;.
        ''' </summary>
        Private branchesField() As M_UserBranch
        
        ''' <summary>
        ''' Access-group rows for the same user, serialized last at Order 2.
        ''' </summary>
        Private accessGroupsField() As M_UserAccessGroup
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property header() As M_User
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' Replacing the header notifies, but edits made directly on the existing M_User do
                ' not raise this class's event.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute([Order]:=1)>  _
        Public Property branches() As M_UserBranch()
            Get
                Return Me.branchesField
            End Get
            Set
                ' Nothing here checks that each branch row's UserId equals header.UserId, so
                ' callers keep them aligned.
                Me.branchesField = value
                Me.RaisePropertyChanged("branches")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute([Order]:=2)>  _
        Public Property accessGroups() As M_UserAccessGroup()
            Get
                Return Me.accessGroupsField
            End Get
            Set
                Me.accessGroupsField = value
                ' Fires after the array is stored, for every assignment including Nothing.
                Me.RaisePropertyChanged("accessGroups")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Notifies subscribers of this UserData only. Listeners on the nested rows must
            ' subscribe to those rows separately.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_User
        Inherits EntityObject
        
        ''' <summary>
        ''' M_User exposes thirteen properties at Order 0 to 12. The nullable JoinDate, Active,
        ''' EntryDate and UpdateDate are the ones marked IsNullable.
        ''' </summary>
        Private userIdField As String
        
        Private usernameField As String
        
        ''' <summary>
        ''' Held and serialized as an ordinary string element at Order 2. The class applies no
        ''' transformation to the value.
        ''' </summary>
        Private passwordField As String
        
        Private joinDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' NoKTP is a plain string with no format or length check in this class.
        ''' </summary>
        Private noKTPField As String
        
        Private addressField As String
        
        Private phone1Field As String
        
        Private phone2Field As String
        
        ''' <summary>
        ''' Active is a Nullable(Of Integer). Nothing becomes an xsi:nil element, and any integer
        ''' value is accepted without a range check.
        ''' </summary>
        Private activeField As System.Nullable(Of Integer)
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                ' Changing UserId here does not update the UserId held by related branch or
                ' access-group rows.
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=1)>  _
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
                Me.RaisePropertyChanged("Username")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=2)>  _
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
                ' Raises a notification like every other setter, so listeners see a Password
                ' change.
                Me.RaisePropertyChanged("Password")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=3)>  _
        Public Property JoinDate() As System.Nullable(Of Date)
            Get
                Return Me.joinDateField
            End Get
            Set
                Me.joinDateField = value
                ' JoinDate accepts Nothing, which serializes as a nil element rather than being
                ' omitted.
                Me.RaisePropertyChanged("JoinDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=4)>  _
        Public Property NoKTP() As String
            Get
                Return Me.noKTPField
            End Get
            Set
                Me.noKTPField = value
                Me.RaisePropertyChanged("NoKTP")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=5)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=6)>  _
        Public Property Phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                Me.phone1Field = value
                Me.RaisePropertyChanged("Phone1")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=7)>  _
        Public Property Phone2() As String
            Get
                Return Me.phone2Field
            End Get
            Set
                Me.phone2Field = value
                Me.RaisePropertyChanged("Phone2")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=8)>  _
        Public Property Active() As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                ' The notification fires even when Active is set to Nothing or to its current
                ' value.
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=9)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=10)>  _
        Public Property EntryDate() As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get
            Set
                Me.entryDateField = value
                ' EntryDate stores whatever the caller passes. No timestamp is filled in
                ' automatically.
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=11)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=12)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' The last element of an M_User, at Order 12.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_UserBranch
        Inherits EntityObject
        
        ''' <summary>
        ''' M_UserBranch links a UserId to a BranchID, in that element order, plus update tracking
        ''' fields.
        ''' </summary>
        Private userIdField As String
        
        Private branchIDField As String
        
        Private updateUserField As String
        
        ''' <summary>
        ''' Marked IsNullable, so an unset update date still appears as a nil element.
        ''' </summary>
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=1)>  _
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set
                Me.branchIDField = value
                ' BranchID is not checked against any branch list in this class.
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=2)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' Notifies via EntityObject, like every row setter here.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class M_UserAccessGroup
        Inherits EntityObject
        
        ''' <summary>
        ''' M_UserAccessGroup links a UserId to an AksesGroupCode at Order 0 and 1, followed by the
        ''' update fields.
        ''' </summary>
        Private userIdField As String
        
        Private aksesGroupCodeField As String
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=0)>  _
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
                Me.RaisePropertyChanged("UserId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=1)>  _
        Public Property AksesGroupCode() As String
            Get
                Return Me.aksesGroupCodeField
            End Get
            Set
                Me.aksesGroupCodeField = value
                ' The notification literal must stay "AksesGroupCode" to match the property name.
                Me.RaisePropertyChanged("AksesGroupCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Order]:=2)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, [Order]:=3)>  _
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = value
                ' Assigning Nothing still notifies and later serializes as xsi:nil.
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class UserList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for UserList.user. It is written as a &lt;user&gt; wrapper containing one
        ''' &lt;UserData&gt; element per entry, each carrying its own header, branches and
        ''' accessGroups.
        ''' </summary>
        Private userField() As UserData
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute([Order]:=0)>  _
        Public Property user() As UserData()
            Get
                ' Returns the live array, so in-place edits to entries raise no notification from
                ' UserList.
                Return Me.userField
            End Get
            Set
                Me.userField = value
                ' Raised after storing, whether the new value is Nothing, empty or the same array.
                Me.RaisePropertyChanged("user")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Notifies only UserList subscribers. Changes inside the contained UserData objects
            ' raise their own events instead.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
