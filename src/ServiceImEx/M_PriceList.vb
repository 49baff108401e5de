' Holds one supplier price entry for an item as a plain record that XmlSerializer can read and
' write. Each setter stores the value in its private backing field and then calls
' RaisePropertyChanged, inherited through EntityObject, with the property's own name, so a
' listener always sees the new value when the event fires. Nothing is validated or derived: dates,
' rates, prices and quantities are kept exactly as assigned.
Namespace ServiceImEx

    ''' <summary>
    ''' The XmlType namespace applies to the serialized type, so a reader must use the same
    ''' namespace to map elements back onto this class; DebuggerStepThrough makes the debugger step
    ''' over these accessors.
    ''' </summary>
    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")>
    Public Class M_PriceList
        Inherits EntityObject

        Private supplierIDField As String

        Private itemIdField As String

        ''' <summary>
        ''' Nullable dates, rates and quantities keep a missing value distinct from zero or a
        ''' default date; an entry with no EndDate holds Nothing rather than Date.MinValue.
        ''' </summary>
        Private startDateField As System.Nullable(Of Date)

        Private endDateField As System.Nullable(Of Date)

        Private discountRateField As System.Nullable(Of Double)

        Private priceField As System.Nullable(Of Double)

        Private qtyMultiplyOrderField As System.Nullable(Of Double)

        Private uOMOrderField As String

        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)

        ''' <summary>
        ''' Order fixes the element sequence, with SupplierID written first and UpdateDate tenth.
        ''' XmlSerializer rejects the type if some serialized members carry Order and others do not,
        ''' so a new property needs the next number, 10.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property SupplierID() As String
            Get
                Return Me.supplierIDField
            End Get
            Set
                Me.supplierIDField = Value
                ' The string must match the property name exactly, including case, because
                ' listeners identify the changed property by it.
                Me.RaisePropertyChanged("SupplierID")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property ItemId() As String
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = Value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property

        ''' <summary>
        ''' IsNullable makes a Nothing StartDate serialize as an empty element marked xsi:nil
        ''' instead of being left out. String properties such as SupplierID lack it, so a Nothing
        ''' string produces no element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=2)>
        Public Property StartDate() As System.Nullable(Of Date)
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = Value
                Me.RaisePropertyChanged("StartDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=3)>
        Public Property EndDate() As System.Nullable(Of Date)
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = Value
                Me.RaisePropertyChanged("EndDate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)>
        Public Property DiscountRate() As System.Nullable(Of Double)
            Get
                Return Me.discountRateField
            End Get
            Set
                Me.discountRateField = Value
                Me.RaisePropertyChanged("DiscountRate")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)>
        Public Property Price() As System.Nullable(Of Double)
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = Value
                ' No check compares the old and new values, so assigning the same Price again
                ' still raises PropertyChanged.
                Me.RaisePropertyChanged("Price")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)>
        Public Property QtyMultiplyOrder() As System.Nullable(Of Double)
            Get
                Return Me.qtyMultiplyOrderField
            End Get
            Set
                Me.qtyMultiplyOrderField = Value
                Me.RaisePropertyChanged("QtyMultiplyOrder")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
        Public Property UOMOrder() As String
            Get
                Return Me.uOMOrderField
            End Get
            Set
                Me.uOMOrderField = Value
                Me.RaisePropertyChanged("UOMOrder")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>
        Public Property UpdateUser() As String
            Get
                Return Me.updateUserField
            End Get
            Set
                Me.updateUserField = Value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)>
        Public Property UpdateDate() As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get
            Set
                Me.updateDateField = Value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class
End Namespace
