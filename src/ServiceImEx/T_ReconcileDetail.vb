' Describes one reconciliation line as a partial class whose fifteen properties are serialized in
' Order 0 through 14. Besides item and unit fields, a line carries its own ReconcileNo and the
' paired values Qty/COGS and QtyAfter/COGSAfter, plus QtyDiff and SubTotal. Every setter stores
' the value and then calls RaisePropertyChanged with the property's name. Nothing here computes
' one value from another; each value is stored exactly as assigned.
Imports System.Data.SqlClient
Namespace ServiceImEx
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Partial Public Class T_ReconcileDetail
    Inherits EntityObject
    
    ''' <summary>
    ''' ID is a plain Integer, not nullable, so an unset line serializes as 0 rather than being
    ''' omitted or written as nil.
    ''' </summary>
    Private iDField As Integer
    
    ''' <summary>
    ''' Stored as given; this class does not check it against any header.
    ''' </summary>
    Private reconcileNoField As String
    
    Private itemIDField As String
    
    Private itemNameField As String
    
    Private uOMField As String
    
    ''' <summary>
    ''' Nullable Doubles with IsNullable: Qty = Nothing writes a Qty element with xsi:nil="true",
    ''' which differs from Qty = 0, which writes the value 0.
    ''' </summary>
    Private qtyField As System.Nullable(Of Double)
    
    Private cOGSField As System.Nullable(Of Double)
    
    Private qtyAfterField As System.Nullable(Of Double)
    
    Private cOGSAfterField As System.Nullable(Of Double)
    
    ''' <summary>
    ''' QtyDiff and SubTotal are stored, not derived. With Qty 10 and QtyAfter 8, QtyDiff keeps
    ''' whatever the caller assigned. Changing Qty or QtyAfter neither updates QtyDiff nor raises an
    ''' event for it.
    ''' </summary>
    Private qtyDiffField As System.Nullable(Of Double)
    
    Private subTotalField As System.Nullable(Of Double)
    
    Private exportedFileNoField As String
    
    Private uploadDateTimeField As System.Nullable(Of Date)
    
    Private sLocIDField As String
    
    Private expireDateField As System.Nullable(Of Date)
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property ID() As Integer
        Get
            Return Me.iDField
        End Get
        Set
            Me.iDField = value
            ' Handlers get this literal, so keep it equal to the property name when renaming.
            Me.RaisePropertyChanged("ID")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property ReconcileNo() As String
        Get
            Return Me.reconcileNoField
        End Get
        Set
            Me.reconcileNoField = value
            Me.RaisePropertyChanged("ReconcileNo")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property ItemID() As String
        Get
            Return Me.itemIDField
        End Get
        Set
            Me.itemIDField = value
            Me.RaisePropertyChanged("ItemID")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property ItemName() As String
        Get
            Return Me.itemNameField
        End Get
        Set
            Me.itemNameField = value
            Me.RaisePropertyChanged("ItemName")
        End Set
    End Property
    
    ''' <summary>
    ''' A string with no IsNullable, so Nothing omits the UOM element entirely.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property UOM() As String
        Get
            Return Me.uOMField
        End Get
        Set
            Me.uOMField = value
            Me.RaisePropertyChanged("UOM")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
    Public Property Qty() As System.Nullable(Of Double)
        Get
            Return Me.qtyField
        End Get
        Set
            ' No range check: negative or fractional quantities are accepted and serialized as
            ' given.
            Me.qtyField = value
            Me.RaisePropertyChanged("Qty")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=6)>  _
    Public Property COGS() As System.Nullable(Of Double)
        Get
            Return Me.cOGSField
        End Get
        Set
            Me.cOGSField = value
            Me.RaisePropertyChanged("COGS")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
    Public Property QtyAfter() As System.Nullable(Of Double)
        Get
            Return Me.qtyAfterField
        End Get
        Set
            Me.qtyAfterField = value
            Me.RaisePropertyChanged("QtyAfter")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>  _
    Public Property COGSAfter() As System.Nullable(Of Double)
        Get
            Return Me.cOGSAfterField
        End Get
        Set
            Me.cOGSAfterField = value
            Me.RaisePropertyChanged("COGSAfter")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
    Public Property QtyDiff() As System.Nullable(Of Double)
        Get
            Return Me.qtyDiffField
        End Get
        Set
            Me.qtyDiffField = value
            Me.RaisePropertyChanged("QtyDiff")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>  _
    Public Property SubTotal() As System.Nullable(Of Double)
        Get
            Return Me.subTotalField
        End Get
        Set
            ' Raised on every assignment, including assigning the same SubTotal again.
            Me.subTotalField = value
            Me.RaisePropertyChanged("SubTotal")
        End Set
    End Property
    
    ''' <summary>
    ''' ExportedFileNo and UploadDateTime share names with header fields, but each line holds its
    ''' own copies.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property ExportedFileNo() As String
        Get
            Return Me.exportedFileNoField
        End Get
        Set
            Me.exportedFileNoField = value
            Me.RaisePropertyChanged("ExportedFileNo")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=12)>  _
    Public Property UploadDateTime() As System.Nullable(Of Date)
        Get
            Return Me.uploadDateTimeField
        End Get
        Set
            Me.uploadDateTimeField = value
            Me.RaisePropertyChanged("UploadDateTime")
        End Set
    End Property
    
    ''' <summary>
    ''' Separate from the header's SLocID; the two are not kept in step.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
    Public Property SLocID() As String
        Get
            Return Me.sLocIDField
        End Get
        Set
            Me.sLocIDField = value
            Me.RaisePropertyChanged("SLocID")
        End Set
    End Property
    
    ''' <summary>
    ''' Last element, at Order 14. As a nullable date with IsNullable, an unset expiry still emits a
    ''' nil element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=14)>  _
    Public Property ExpireDate() As System.Nullable(Of Date)
        Get
            Return Me.expireDateField
        End Get
        Set
            Me.expireDateField = value
            Me.RaisePropertyChanged("ExpireDate")
        End Set
    End Property
    
    
End Class
End Namespace
