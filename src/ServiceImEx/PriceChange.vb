' Describes price-change documents for XML exchange as a three-level tree: PriceChangeList wraps
' an array of PriceChangeData, and each PriceChangeData pairs one T_PriceChange header with an
' array of T_PriceChangeDetail rows. The Order values fix the element sequence inside each type,
' so XML read from or sent to another party must follow that sequence. Every setter stores its
' value and only then reports the change by property name. The two entity types declare no event
' of their own and call a RaisePropertyChanged they do not define, taken from their EntityObject
' base.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel


Namespace ServiceImEx
    ''' <summary>
    ''' One price-change document: the header sits at Order 0 and the detail array at Order 1, so in
    ''' XML the header element precedes the details wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PriceChangeData
        Inherits System.Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' header has no IsNullable setting, so a Nothing header is left out of the XML instead of
        ''' being written as a nil element.
        ''' </summary>
        Private headerField As T_PriceChange
        
        Private detailsField() As T_PriceChangeDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As T_PriceChange
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Details serialize as a wrapper element with one child per array entry. Nothing omits the
        ''' wrapper, while an empty array writes it with no children. Replacing an entry inside the
        ''' array raises no event, because only assigning a whole array goes through this setter.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property details() As T_PriceChangeDetail()
            Get
                Return Me.detailsField
            End Get
            Set
                Me.detailsField = value
                Me.RaisePropertyChanged("details")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires on every assignment, including one that stores the same value again, and does
        ''' nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Header row for one price change, with twelve elements in Order 0 through 11, from
    ''' PriceChangeNo to UploadDateTime.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PriceChange
        Inherits EntityObject
        
        Private priceChangeNoField As String
        
        ''' <summary>
        ''' PriceChangeDate and EffectiveDate are plain Date values, so they are always written. An
        ''' unset one goes out as Date's default value rather than being left out.
        ''' </summary>
        Private priceChangeDateField As Date
        
        Private effectiveDateField As Date
        
        Private entryUserField As String
        
        Private entryDateField As System.Nullable(Of Date)
        
        Private updateUserField As String
        
        Private updateDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' StsPosted is a nullable Short, so Nothing and 0 are distinct values and serialize
        ''' differently: a nil element versus an element holding 0.
        ''' </summary>
        Private stsPostedField As System.Nullable(Of Short)
        
        Private postedUserField As String
        
        Private postedDateField As System.Nullable(Of Date)
        
        Private exportedFileNoField As String
        
        Private uploadDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Strings without IsNullable, such as PriceChangeNo, are dropped from the XML entirely
        ''' when Nothing. The nullable dates differ, because they still emit an element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PriceChangeNo() As String
            Get
                Return Me.priceChangeNoField
            End Get
            Set
                Me.priceChangeNoField = value
                Me.RaisePropertyChanged("PriceChangeNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PriceChangeDate() As Date
            Get
                Return Me.priceChangeDateField
            End Get
            Set
                Me.priceChangeDateField = value
                Me.RaisePropertyChanged("PriceChangeDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EffectiveDate() As Date
            Get
                Return Me.effectiveDateField
            End Get
            Set
                Me.effectiveDateField = value
                Me.RaisePropertyChanged("EffectiveDate")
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
        ''' With IsNullable set, a Nothing value is written as an element marked xsi:nil rather than
        ''' dropped, and it reads back as Nothing. The same holds for UpdateDate, PostedDate and
        ''' UploadDateTime.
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
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
        Public Property StsPosted() As System.Nullable(Of Short)
            Get
                Return Me.stsPostedField
            End Get
            Set
                Me.stsPostedField = value
                Me.RaisePropertyChanged("StsPosted")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property PostedUser() As String
            Get
                Return Me.postedUserField
            End Get
            Set
                Me.postedUserField = value
                Me.RaisePropertyChanged("PostedUser")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
        Public Property PostedDate() As System.Nullable(Of Date)
            Get
                Return Me.postedDateField
            End Get
            Set
                Me.postedDateField = value
                Me.RaisePropertyChanged("PostedDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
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
        ''' This is the last element, at Order 11. A member added after it needs Order 12 or higher,
        ''' and it must carry an Order because every other member here does.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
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
    ''' One price line, with five elements in Order 0 through 4. It carries its own PriceChangeNo,
    ''' and nothing in these classes checks that value against the header stored beside it in
    ''' PriceChangeData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PriceChangeDetail
        Inherits EntityObject
        
        ''' <summary>
        ''' PriceId is a plain Integer, so an unset one serializes as 0 and cannot be told apart
        ''' from an explicit 0.
        ''' </summary>
        Private priceIdField As Integer
        
        Private priceChangeNoField As String
        
        Private itemIdField As String
        
        Private zoneIdField As String
        
        Private sellingPriceField As System.Nullable(Of Double)
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PriceId() As Integer
            Get
                Return Me.priceIdField
            End Get
            Set
                Me.priceIdField = value
                Me.RaisePropertyChanged("PriceId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PriceChangeNo() As String
            Get
                Return Me.priceChangeNoField
            End Get
            Set
                Me.priceChangeNoField = value
                Me.RaisePropertyChanged("PriceChangeNo")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        ''' A Nothing SellingPrice goes out as a nil element and reads back as Nothing, which keeps
        ''' "no price" apart from a price of 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=4)>  _
        Public Property SellingPrice() As System.Nullable(Of Double)
            Get
                Return Me.sellingPriceField
            End Get
            Set
                Me.sellingPriceField = value
                Me.RaisePropertyChanged("SellingPrice")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level wrapper that carries several price-change documents in one message. The pc array
    ''' is its only serialized member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PriceChangeList
        Inherits System.Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private pcField() As PriceChangeData
        
        ''' <summary>
        ''' Each PriceChangeData in the array becomes one child of the pc wrapper element, in the
        ''' same order as the array. A Nothing array omits the wrapper entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property pc() As PriceChangeData()
            Get
                Return Me.pcField
            End Get
            Set
                Me.pcField = value
                Me.RaisePropertyChanged("pc")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in PriceChangeData: the event fires after the field is set and carries
        ''' the name pc.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
