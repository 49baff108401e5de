' Wraps an array of WasteData records as one XML-serializable object, written as a single waste
' array element. Assigning a new array raises PropertyChanged named waste, while changing elements
' inside the existing array raises nothing.
Namespace ServiceImEx
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), _
            System.SerializableAttribute(), _
            System.Diagnostics.DebuggerStepThroughAttribute(), _
            System.ComponentModel.DesignerCategoryAttribute("code"), _
            System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Class WasteList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private wasteField() As WasteData

        ''' <summary>
        ''' This is the only serialized member, at Order 0. A Nothing array is left out of the XML,
        ''' while an empty array writes an empty waste element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property waste() As WasteData()
            Get
                Return Me.wasteField
            End Get
            Set
                Me.wasteField = value
                Me.RaisePropertyChanged("waste")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
