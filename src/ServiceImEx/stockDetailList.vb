' Carries an array of R_StockDetail records for XmlSerializer, under a single stockDetail wrapper
' element whose children are named after the item type. Since the base is Object rather than
' EntityObject, the class declares PropertyChanged itself and raises it from its only setter,
' which fires whenever the array reference is replaced, even with Nothing.
Option Strict Off
Option Explicit On


Namespace ServiceImEx
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class stockDetailList
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private stockDetailField() As R_StockDetail

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property stockDetail() As R_StockDetail()
            Get
                Return Me.stockDetailField
            End Get
            Set(ByVal value() As R_StockDetail)
                Me.stockDetailField = value
                Me.RaisePropertyChanged("stockDetail")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the backing field VB creates for the event. It is Nothing
            ' until a handler subscribes, and in that case no notification is sent.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
