' Groups M_PriceList entries into one serializable array, following the same pattern as
' SupplierList and POList: the setter stores the reference and then notifies listeners with the
' name supplierPrice.
Namespace ServiceImEx

    <System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),
     System.Diagnostics.DebuggerStepThroughAttribute()>
    Public Class SupplierPriceList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private supplierPriceField() As M_PriceList

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' The lowercase property name is both the default XML element name and the notification
        ''' string. Renaming it changes the serialized format, and the string passed to
        ''' RaisePropertyChanged must be changed to match.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property supplierPrice() As M_PriceList()
            Get
                Return Me.supplierPriceField
            End Get
            Set
                Me.supplierPriceField = value
                Me.RaisePropertyChanged("supplierPrice")
            End Set
        End Property

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
