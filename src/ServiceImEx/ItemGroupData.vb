' Holds one item group for XML exchange: a single I_ItemGroup header followed by an array of
' I_ItemGrouping entries, written in that order because of the Order values on the two properties.
' Each setter stores the value first and then raises PropertyChanged with the property's name, so
' a handler reading the object already sees the new value.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel


Namespace ServiceImEx
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")> _
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ItemGroupData
        Inherits System.Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As I_ItemGroup
        
        Private itemsField() As I_ItemGrouping
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property header() As I_ItemGroup
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' A null items array writes no wrapper element, while an empty array writes an empty one.
        ''' Because header uses Order, the XmlSerializer requires every serialized member of this
        ''' class to carry an Order too.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property items() As I_ItemGrouping()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                Me.RaisePropertyChanged("items")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires on each assignment, even when the new value equals the old one, and does nothing
        ''' when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
