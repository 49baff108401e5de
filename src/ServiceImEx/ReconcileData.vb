' Pairs one T_Reconcile header with its T_ReconcileDetail lines for XML transfer, header first and
' details second by their Order values. Every setter stores the value and then raises
' PropertyChanged named after the property, whether or not the value changed.
Imports System.Data.SqlClient
Namespace ServiceImEx
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Public Class ReconcileData
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private headerField As T_Reconcile
    
    Private detailsField() As T_ReconcileDetail
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property header() As T_Reconcile
        Get
            Return Me.headerField
        End Get
        Set
            Me.headerField = value
            Me.RaisePropertyChanged("header")
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArray writes the lines inside a details wrapper element. A Nothing array is left out of
    ''' the output, while an empty array still yields an empty wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
    Public Property details() As T_ReconcileDetail()
        Get
            Return Me.detailsField
        End Get
        Set
            Me.detailsField = value
            Me.RaisePropertyChanged("details")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
