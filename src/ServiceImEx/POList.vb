' Wraps an array of POData so that XmlSerializer reads and writes it as one list element, and
' notifies listeners when the whole array is replaced.
Namespace ServiceImEx

    <System.SerializableAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class POList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private poField() As POData

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' XmlArray writes the array as a wrapping po element with one child per item. Replacing
        ''' the array raises PropertyChanged, but changing an element in place does not.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property po() As POData()
            Get
                Return Me.poField
            End Get
            Set
                Me.poField = value
                Me.RaisePropertyChanged("po")
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
