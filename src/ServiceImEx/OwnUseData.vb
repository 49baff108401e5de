' Holds one own-use record for XML transfer: a T_OwnUse header and an array of T_OwnUseDetail
' lines. The header is written first (Order 0) and the details second (Order 1). Each setter
' stores the new value and then raises PropertyChanged with the property's name.
Namespace ServiceImEx
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Public Class OwnUseData
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private headerField As T_OwnUse
    
    ''' <summary>
    ''' Stored by reference, so changing an element inside the array raises no event; only assigning
    ''' a new array does.
    ''' </summary>
    Private detailsField() As T_OwnUseDetail
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property header() As T_OwnUse
        Get
            Return Me.headerField
        End Get
        Set
            Me.headerField = value
            Me.RaisePropertyChanged("header")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
    Public Property details() As T_OwnUseDetail()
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
    ''' Handlers receive the literal name passed in, so it must match the property name exactly.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
