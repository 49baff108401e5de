' Describes one reconciliation header as a partial class whose seventeen properties map one-to-one
' to XML elements, in the fixed sequence given by Order 0 through 16. Every setter assigns its
' backing field and then calls RaisePropertyChanged with the property's own name. Nullable value
' properties are marked IsNullable, so an unset value still produces an element flagged as nil.
' String properties left as Nothing are omitted from the output.
Imports System.Data.SqlClient
Namespace ServiceImEx
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Partial Public Class T_Reconcile
    Inherits EntityObject
    
    Private reconcileNoField As String
    
    ''' <summary>
    ''' ReconcileDate and ReconcileDateTime are separate fields, and setting one leaves the other
    ''' untouched.
    ''' </summary>
    Private reconcileDateField As System.Nullable(Of Date)
    
    Private reconcileDateTimeField As System.Nullable(Of Date)
    
    Private branchIDField As String
    
    Private branchNameField As String
    
    Private totalField As System.Nullable(Of Double)
    
    Private remarkField As String
    
    Private stsPostedField As System.Nullable(Of Short)
    
    Private entryUserField As String
    
    Private entryDateField As System.Nullable(Of Date)
    
    Private updateUserField As String
    
    Private updateDateField As System.Nullable(Of Date)
    
    Private postedUserField As String
    
    Private postedDateField As System.Nullable(Of Date)
    
    ''' <summary>
    ''' Each T_ReconcileDetail line also carries an ExportedFileNo and an UploadDateTime; the copies
    ''' are set independently and nothing here keeps them equal.
    ''' </summary>
    Private exportedFileNoField As String
    
    Private uploadDateTimeField As System.Nullable(Of Date)
    
    Private sLocIDField As String
    
    ''' <summary>
    ''' Once Order is set on any serialized member, XmlSerializer requires it on all of them. A new
    ''' property therefore needs its own unique Order value, and renumbering changes the element
    ''' sequence that consumers read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property ReconcileNo() As String
        Get
            Return Me.reconcileNoField
        End Get
        Set
            Me.reconcileNoField = value
            ' Handlers receive this literal, so it must be changed along with the property name if
            ' the property is renamed.
            Me.RaisePropertyChanged("ReconcileNo")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=1)>  _
    Public Property ReconcileDate() As System.Nullable(Of Date)
        Get
            Return Me.reconcileDateField
        End Get
        Set
            ' The event is raised even when the new value equals the old one, because the setter
            ' has no equality check.
            Me.reconcileDateField = value
            Me.RaisePropertyChanged("ReconcileDate")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=2)>  _
    Public Property ReconcileDateTime() As System.Nullable(Of Date)
        Get
            Return Me.reconcileDateTimeField
        End Get
        Set
            Me.reconcileDateTimeField = value
            Me.RaisePropertyChanged("ReconcileDateTime")
        End Set
    End Property
    
    ''' <summary>
    ''' BranchID and BranchName are independent strings; nothing here derives one from the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property BranchID() As String
        Get
            Return Me.branchIDField
        End Get
        Set
            Me.branchIDField = value
            Me.RaisePropertyChanged("BranchID")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property BranchName() As String
        Get
            Return Me.branchNameField
        End Get
        Set
            Me.branchNameField = value
            Me.RaisePropertyChanged("BranchName")
        End Set
    End Property
    
    ''' <summary>
    ''' Example: Total = Nothing serializes as a Total element with xsi:nil="true", whereas Remark =
    ''' Nothing writes no Remark element at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=5)>  _
    Public Property Total() As System.Nullable(Of Double)
        Get
            Return Me.totalField
        End Get
        Set
            Me.totalField = value
            Me.RaisePropertyChanged("Total")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property Remark() As String
        Get
            Return Me.remarkField
        End Get
        Set
            Me.remarkField = value
            Me.RaisePropertyChanged("Remark")
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable Short; nothing in this class limits which values it may take.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>  _
    Public Property StsPosted() As System.Nullable(Of Short)
        Get
            Return Me.stsPostedField
        End Get
        Set
            Me.stsPostedField = value
            Me.RaisePropertyChanged("StsPosted")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property EntryUser() As String
        Get
            Return Me.entryUserField
        End Get
        Set
            Me.entryUserField = value
            Me.RaisePropertyChanged("EntryUser")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>  _
    Public Property EntryDate() As System.Nullable(Of Date)
        Get
            Return Me.entryDateField
        End Get
        Set
            Me.entryDateField = value
            Me.RaisePropertyChanged("EntryDate")
        End Set
    End Property
    
    ''' <summary>
    ''' UpdateUser and UpdateDate are stored exactly as given, and no timestamp is taken here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property UpdateUser() As String
        Get
            Return Me.updateUserField
        End Get
        Set
            Me.updateUserField = value
            Me.RaisePropertyChanged("UpdateUser")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=11)>  _
    Public Property UpdateDate() As System.Nullable(Of Date)
        Get
            Return Me.updateDateField
        End Get
        Set
            Me.updateDateField = value
            Me.RaisePropertyChanged("UpdateDate")
        End Set
    End Property
    
    ''' <summary>
    ''' PostedUser and PostedDate are plain values; setting StsPosted does not fill them in, so each
    ''' must be assigned on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
    Public Property PostedUser() As String
        Get
            Return Me.postedUserField
        End Get
        Set
            Me.postedUserField = value
            Me.RaisePropertyChanged("PostedUser")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=13)>  _
    Public Property PostedDate() As System.Nullable(Of Date)
        Get
            Return Me.postedDateField
        End Get
        Set
            Me.postedDateField = value
            Me.RaisePropertyChanged("PostedDate")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
    Public Property ExportedFileNo() As String
        Get
            Return Me.exportedFileNoField
        End Get
        Set
            Me.exportedFileNoField = value
            Me.RaisePropertyChanged("ExportedFileNo")
        End Set
    End Property
    
    ''' <summary>
    ''' IsNullable at Order 15, so an unset value still writes a nil element just before SLocID.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>  _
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
    ''' Last element in the sequence (Order 16); a property added after it would take Order 17 to
    ''' stay at the end.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
    Public Property SLocID() As String
        Get
            Return Me.sLocIDField
        End Get
        Set
            Me.sLocIDField = value
            Me.RaisePropertyChanged("SLocID")
        End Set
    End Property
    
    
End Class
End Namespace
