' Wraps a batch of ReconcileData records as one XML-serializable object, so several
' reconciliations travel together under a single reconcile array element.
Imports System.Data.SqlClient
Namespace ServiceImEx
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ReconcileList
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private reconcileField() As ReconcileData
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
    Public Property reconcile() As ReconcileData()
        Get
            Return Me.reconcileField
        End Get
        Set
            ' PropertyChanged for reconcile is raised when the array is assigned, not when its
            ' elements are edited.
            Me.reconcileField = value
            Me.RaisePropertyChanged("reconcile")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' With no subscribers RaiseEvent does nothing, so setters also work on objects nobody listens
    ''' to.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
