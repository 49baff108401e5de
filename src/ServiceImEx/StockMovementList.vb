' Wraps an array of R_StockMovement as one XML-serializable message. Because it derives directly
' from Object, it implements and raises PropertyChanged itself. XmlArrayAttribute makes
' stockMovement a wrapper element with one R_StockMovement child per entry; a Nothing array is
' left out of the XML, and an empty array writes an empty wrapper.
Option Strict Off
Option Explicit On


Namespace ServiceImEx
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class StockMovementList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private stockMovementField() As R_StockMovement

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property stockMovement() As R_StockMovement()
            Get
                Return Me.stockMovementField
            End Get
            Set(ByVal value() As R_StockMovement)
                ' Only replacing the whole array notifies; changing an element inside the existing
                ' array raises nothing.
                Me.stockMovementField = value
                Me.RaisePropertyChanged("stockMovement")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the event's backing delegate to a local first means a handler removed
            ' between the check and the call cannot cause a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
