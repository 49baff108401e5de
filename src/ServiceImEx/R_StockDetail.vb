' Holds one stock-detail record as a flat set of properties shaped for XmlSerializer. Each public
' property wraps a private field named after it plus "Field". The getter returns that field, and
' the setter stores the value and then calls RaisePropertyChanged from the base EntityObject with
' the property's own name. The XmlElementAttribute Order values 0 to 13 fix the sequence in which
' elements are written. Once one member carries an Order, XmlSerializer requires it on all of
' them, so any new property needs its own. Deserialization goes through these same setters, so
' loading a record fires one notification per element read.
Option Strict Off
Option Explicit On


Namespace ServiceImEx
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class R_StockDetail
        Inherits EntityObject

        ''' <summary>
        ''' StockDetailID is a plain Integer, so a missing element leaves it at 0 rather than
        ''' Nothing, and 0 cannot be told apart from an absent key.
        ''' </summary>
        Private stockDetailIDField As Integer

        Private branchIDField As String

        Private branchNameField As String

        Private sLocIDField As String

        Private itemIDField As String

        Private itemNameField As String

        ''' <summary>
        ''' ExpireDate and UpdateDate are non-nullable Date values, so they are always written and
        ''' keep the default Date when never set. Only UploadDateTime can be Nothing.
        ''' </summary>
        Private expireDateField As Date

        ''' <summary>
        ''' The quantities and COGS are Double, so they accept fractional amounts. They are not
        ''' nullable here, so an unset figure serializes as 0 instead of nil.
        ''' </summary>
        Private qtyAfterField As Double

        Private qtyLockField As Double

        Private qtyAvailableField As Double

        Private cOGSField As Double

        Private updateDateField As Date

        Private exportedFileNoField As String

        ''' <summary>
        ''' This field is paired with IsNullable:=true on its property. Nothing is therefore written
        ''' as an element marked xsi:nil="true" rather than left out, and a nil element reads back
        ''' as Nothing.
        ''' </summary>
        Private uploadDateTimeField As Nullable(Of Date)

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property StockDetailID() As Integer
            Get
                Return Me.stockDetailIDField
            End Get
            Set(ByVal value As Integer)
                ' The field is stored before the notification, so a handler that reads
                ' StockDetailID already sees the new value. There is no equality check, so
                ' assigning the same number still notifies.
                Me.stockDetailIDField = value
                ' The string must match the property name exactly. If the property is renamed and
                ' this string is not, listeners that filter by name miss the change.
                Me.RaisePropertyChanged("StockDetailID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set(ByVal value As String)
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set(ByVal value As String)
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set(ByVal value As String)
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set(ByVal value As String)
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set(ByVal value As String)
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property ExpireDate() As Date
            Get
                Return Me.expireDateField
            End Get
            Set(ByVal value As Date)
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
        Public Property QtyAfter() As Double
            Get
                Return Me.qtyAfterField
            End Get
            Set(ByVal value As Double)
                Me.qtyAfterField = value
                Me.RaisePropertyChanged("QtyAfter")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>
        Public Property QtyLock() As Double
            Get
                Return Me.qtyLockField
            End Get
            Set(ByVal value As Double)
                Me.qtyLockField = value
                Me.RaisePropertyChanged("QtyLock")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>
        Public Property QtyAvailable() As Double
            Get
                Return Me.qtyAvailableField
            End Get
            Set(ByVal value As Double)
                Me.qtyAvailableField = value
                Me.RaisePropertyChanged("QtyAvailable")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>
        Public Property COGS() As Double
            Get
                Return Me.cOGSField
            End Get
            Set(ByVal value As Double)
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>
        Public Property UpdateDate() As Date
            Get
                Return Me.updateDateField
            End Get
            Set(ByVal value As Date)
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>
        Public Property ExportedFileNo() As String
            Get
                ' ExportedFileNo is a String without IsNullable. Nothing is left out of the XML
                ' entirely, whereas an empty string is written as an empty element.
                Return Me.exportedFileNoField
            End Get
            Set(ByVal value As String)
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>
        Public Property UploadDateTime() As Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class

End Namespace
