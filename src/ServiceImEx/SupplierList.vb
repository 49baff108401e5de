' Carries an array of M_Supplier for XML serialization and raises PropertyChanged with the name
' supplier whenever the array reference is assigned.
Namespace ServiceImEx

    <System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class SupplierList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private supplierField() As M_Supplier

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' A Nothing array leaves the supplier element out of the XML, while an empty array writes
        ''' an empty wrapper. Assigning into an element of the array bypasses this setter and raises
        ''' nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)> _
        Public Property supplier() As M_Supplier()
            Get
                Return Me.supplierField
            End Get
            Set
                Me.supplierField = value
                Me.RaisePropertyChanged("supplier")
            End Set
        End Property

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so assignments work without
        ''' subscribers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
