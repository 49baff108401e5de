' Holds a line record keyed by ID and PONo, with item, unit, quantity, price, discount, subtotal
' and export values. It is serialized by XmlSerializer and announces each assignment through
' RaisePropertyChanged, inherited via EntityObject. The class computes nothing: SubTotal and
' DiscAmount are stored as given and never checked against Qty, Price or the discount rates, so
' the code that fills them must keep them consistent.
Namespace ServiceImEx

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Diagnostics.DebuggerStepThroughAttribute()>
    Public Class T_PODetail
        Inherits EntityObject
        ''' <summary>
        ''' ID is a plain Integer, so it is always written and reads back as 0 when its element is
        ''' absent, unlike the nullable numeric fields below.
        ''' </summary>
        Private idField As Integer

        Private pONoField As String

        Private itemIDField As String

        Private itemNameField As String

        Private uOMField As String

        ''' <summary>
        ''' Double? is the same type as System.Nullable(Of Double) used in M_PriceList. Nothing here
        ''' means no value was supplied, which the XML carries as an xsi:nil element.
        ''' </summary>
        Private qtyField As Double?

        Private priceField As Double?

        Private discRate1Field As Double?

        Private discRate2Field As Double?

        Private discAmountField As Double?

        Private subTotalField As Double?

        Private exportedFileNoField As String

        Private uploadDateTimeField As Date?

        ''' <summary>
        ''' Order numbers 0 through 12 put ID first and UploadDateTime last. A new property needs
        ''' Order 13, because mixing ordered and unordered members makes XmlSerializer reject the
        ''' type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = Value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property PONo() As String
            Get
                Return Me.pONoField
            End Get
            Set
                Me.pONoField = Value
                Me.RaisePropertyChanged("PONo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set
                Me.itemIDField = Value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set
                Me.itemNameField = Value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property UOM() As String
            Get
                Return Me.uOMField
            End Get
            Set
                Me.uOMField = Value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property

        ''' <summary>
        ''' With IsNullable, a Qty of Nothing serializes as an empty Qty element marked nil, whereas
        ''' a Nothing ItemName yields no ItemName element; both read back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)>
        Public Property Qty() As Double?
            Get
                Return Me.qtyField
            End Get
            Set
                Me.qtyField = Value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)>
        Public Property Price() As Double?
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = Value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)>
        Public Property DiscRate1() As Double?
            Get
                Return Me.discRate1Field
            End Get
            Set
                Me.discRate1Field = Value
                Me.RaisePropertyChanged("DiscRate1")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)>
        Public Property DiscRate2() As Double?
            Get
                Return Me.discRate2Field
            End Get
            Set
                Me.discRate2Field = Value
                Me.RaisePropertyChanged("DiscRate2")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)>
        Public Property DiscAmount() As Double?
            Get
                Return Me.discAmountField
            End Get
            Set
                Me.discAmountField = Value
                Me.RaisePropertyChanged("DiscAmount")
            End Set
        End Property

        ''' <summary>
        ''' SubTotal is only stored. Setting Qty to 3 and Price to 10 leaves SubTotal unchanged
        ''' until a caller assigns it, and nothing recomputes it when DiscRate1 or DiscRate2 change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=10)>
        Public Property SubTotal() As Double?
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = Value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property

        ''' <summary>
        ''' ExportedFileNo and UploadDateTime are independent; assigning one does not set the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>
        Public Property ExportedFileNo() As String
            Get
                Return Me.exportedFileNoField
            End Get
            Set
                Me.exportedFileNoField = Value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=12)>
        Public Property UploadDateTime() As Date?
            Get
                Return Me.uploadDateTimeField
            End Get
            Set
                Me.uploadDateTimeField = Value
                ' The notification fires after the field is written, so a handler reading
                ' UploadDateTime sees the new value. No equality check suppresses repeated
                ' assignments.
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
    End Class

End Namespace
