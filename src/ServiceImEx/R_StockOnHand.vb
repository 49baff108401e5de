' Represents one stock-on-hand row that combines item and location identity, current balances, the
' transaction behind the row, and a per-category breakdown of quantity and COGS movements, all
' shaped for XmlSerializer. Every property is a thin wrapper over a private field. The getter
' returns the field, and the setter stores the value and then calls the base EntityObject's
' RaisePropertyChanged with the property name. The XmlElementAttribute Order values run from 0 to
' 45, which fixes the element sequence, and any added property must take its own Order. The
' balances and transaction dates are nullable and marked IsNullable, while the key, the dates of
' record and the movement figures are plain value types.
Option Strict Off
Option Explicit On


Namespace ServiceImEx
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class R_StockOnHand
        Inherits EntityObject

        ''' <summary>
        ''' This is an Integer key, so a row whose StockOnHandID element is missing deserializes
        ''' with 0, and 0 cannot be distinguished from an absent key.
        ''' </summary>
        Private stockOnHandIDField As Integer

        ''' <summary>
        ''' StockDate is a plain Date with no nil form. If the element is absent, it keeps the
        ''' default Date value rather than becoming Nothing.
        ''' </summary>
        Private stockDateField As Date

        Private branchIDField As String

        Private branchNameField As String

        Private sLocIDField As String

        Private itemIDField As String

        Private itemNameField As String

        ''' <summary>
        ''' The four balance fields are Nullable(Of Double), so a row can carry no balance at all.
        ''' Reading code must check HasValue before using .Value, because .Value throws when the
        ''' field is empty.
        ''' </summary>
        Private qtyAfterField As Nullable(Of Double)

        Private qtyLockField As Nullable(Of Double)

        Private qtyAvailableField As Nullable(Of Double)

        Private cOGSField As Nullable(Of Double)

        ''' <summary>
        ''' Unlike the nullable transaction dates below, ExpireDate always holds a value. It sits at
        ''' Order 11, between the balances and Remark.
        ''' </summary>
        Private expireDateField As Date

        Private remarkField As String

        ''' <summary>
        ''' If the StockMovementID element is absent, this field reads as 0, whereas a missing
        ''' TransactionNo stays Nothing.
        ''' </summary>
        Private stockMovementIDField As Integer

        Private transactionNoField As String

        ''' <summary>
        ''' Both transaction dates are Nullable(Of Date) and marked IsNullable. A row without them
        ''' therefore round-trips as xsi:nil elements and reads back as Nothing.
        ''' </summary>
        Private transactionDateField As Nullable(Of Date)

        Private transactionDateTimeField As Nullable(Of Date)

        Private transactionTypeField As String

        ''' <summary>
        ''' From here on the fields come in Qty/COGS pairs, one pair per movement category. All of
        ''' them are plain Double and default to 0 when their element is absent, so a zero and a
        ''' missing figure look the same.
        ''' </summary>
        Private qtyBeginField As Double

        Private cOGSBeginField As Double

        Private qtyPurchaseField As Double

        Private cOGSPurchaseField As Double

        Private qtyPurchaseRetField As Double

        ''' <summary>
        ''' The COGS counterpart of QtyPurchaseRet is cOGPurchaseRetField, exposed as
        ''' COGPurchaseRet. XmlSerializer takes the element name from the property, so renaming it
        ''' changes the element that is written and expected on read.
        ''' </summary>
        Private cOGPurchaseRetField As Double

        Private qtyTransferRcvField As Double

        Private cOGSTransferRcvField As Double

        Private qtyTransferSendField As Double

        Private cOGSTransferSendField As Double

        ''' <summary>
        ''' QtyPOS and QtyPOSReturn, and their COGS fields, are stored separately. A return is not
        ''' subtracted from the POS figure anywhere in this class.
        ''' </summary>
        Private qtyPOSField As Double

        Private cOGSPOSField As Double

        Private qtyPOSReturnField As Double

        Private cOGSPOSReturnField As Double

        Private qtyDOField As Double

        Private cOGSDOField As Double

        Private qtySalesRetField As Double

        Private cOGSSalesRetField As Double

        ''' <summary>
        ''' The production and waste figures are stored like the other pairs. The class applies no
        ''' sign convention to tell stock added from stock removed.
        ''' </summary>
        Private qtyProductionField As Double

        Private cOGSProductionField As Double

        Private qtyWasteField As Double

        Private cOGSWasteField As Double

        Private qtyReconcileField As Double

        Private cOGSReconcileField As Double

        Private qtyErrorField As Double

        Private cOGSErrorField As Double

        Private qtyCorrectionField As Double

        ''' <summary>
        ''' This is the last field of the class; its property COGSCorrection carries Order 45, the
        ''' highest sequence number.
        ''' </summary>
        Private cOGSCorrectionField As Double

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property StockOnHandID() As Integer
            Get
                ' The getter returns the stored field directly with nothing computed, so
                ' StockOnHandID is whatever was last assigned or deserialized.
                Return Me.stockOnHandIDField
            End Get
            Set(ByVal value As Integer)
                Me.stockOnHandIDField = value
                ' The notification comes after the assignment, so handlers reading StockOnHandID
                ' see the new key. It fires even when the value did not change.
                Me.RaisePropertyChanged("StockOnHandID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property StockDate() As Date
            Get
                Return Me.stockDateField
            End Get
            Set(ByVal value As Date)
                ' XmlSerializer calls this setter during deserialization, as it does every setter.
                ' Reading one row therefore raises up to 46 notifications, one per element
                ' present.
                Me.stockDateField = value
                Me.RaisePropertyChanged("StockDate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property BranchID() As String
            Get
                Return Me.branchIDField
            End Get
            Set(ByVal value As String)
                Me.branchIDField = value
                Me.RaisePropertyChanged("BranchID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property BranchName() As String
            Get
                Return Me.branchNameField
            End Get
            Set(ByVal value As String)
                Me.branchNameField = value
                Me.RaisePropertyChanged("BranchName")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property SLocID() As String
            Get
                Return Me.sLocIDField
            End Get
            Set(ByVal value As String)
                Me.sLocIDField = value
                Me.RaisePropertyChanged("SLocID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property ItemID() As String
            Get
                Return Me.itemIDField
            End Get
            Set(ByVal value As String)
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property ItemName() As String
            Get
                Return Me.itemNameField
            End Get
            Set(ByVal value As String)
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=7)>
        Public Property QtyAfter() As Nullable(Of Double)
            Get
                ' Returns the Nullable as stored. VB arithmetic on it is lifted: for example,
                ' QtyAfter + 5 is Nothing when QtyAfter has no value, not 5.
                Return Me.qtyAfterField
            End Get
            Set(ByVal value As Nullable(Of Double))
                ' With IsNullable:=true, assigning Nothing makes the serializer write a QtyAfter
                ' element with xsi:nil="true" instead of omitting it. The element is present in
                ' the XML either way.
                Me.qtyAfterField = value
                Me.RaisePropertyChanged("QtyAfter")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=8)>
        Public Property QtyLock() As Nullable(Of Double)
            Get
                Return Me.qtyLockField
            End Get
            Set(ByVal value As Nullable(Of Double))
                Me.qtyLockField = value
                Me.RaisePropertyChanged("QtyLock")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=9)>
        Public Property QtyAvailable() As Nullable(Of Double)
            Get
                Return Me.qtyAvailableField
            End Get
            Set(ByVal value As Nullable(Of Double))
                ' No relation between QtyAfter, QtyLock and QtyAvailable is enforced here. Setting
                ' one does not update the others, so callers must keep them consistent themselves.
                Me.qtyAvailableField = value
                Me.RaisePropertyChanged("QtyAvailable")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=10)>
        Public Property COGS() As Nullable(Of Double)
            Get
                Return Me.cOGSField
            End Get
            Set(ByVal value As Nullable(Of Double))
                Me.cOGSField = value
                Me.RaisePropertyChanged("COGS")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>
        Public Property ExpireDate() As Date
            Get
                ' ExpireDate is a value type without IsNullable, so it is always written, even
                ' when it still holds the default Date.
                Return Me.expireDateField
            End Get
            Set(ByVal value As Date)
                Me.expireDateField = value
                Me.RaisePropertyChanged("ExpireDate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>
        Public Property Remark() As String
            Get
                Return Me.remarkField
            End Get
            Set(ByVal value As String)
                ' Remark is a String without IsNullable. Nothing drops the element from the
                ' output, while an empty string produces an empty Remark element; on read, both
                ' states are possible.
                Me.remarkField = value
                Me.RaisePropertyChanged("Remark")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>
        Public Property StockMovementID() As Integer
            Get
                Return Me.stockMovementIDField
            End Get
            Set(ByVal value As Integer)
                Me.stockMovementIDField = value
                Me.RaisePropertyChanged("StockMovementID")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>
        Public Property TransactionNo() As String
            Get
                ' TransactionNo is returned exactly as stored, with no trimming or case change, so
                ' comparisons against it see exactly what was deserialized or assigned.
                Return Me.transactionNoField
            End Get
            Set(ByVal value As String)
                Me.transactionNoField = value
                Me.RaisePropertyChanged("TransactionNo")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=15)>
        Public Property TransactionDate() As Nullable(Of Date)
            Get
                Return Me.transactionDateField
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.transactionDateField = value
                Me.RaisePropertyChanged("TransactionDate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=16)>
        Public Property TransactionDateTime() As Nullable(Of Date)
            Get
                ' TransactionDateTime and TransactionDate are set and notified independently.
                ' Nothing here keeps the date part of one equal to the other, and clearing one
                ' leaves the other untouched.
                Return Me.transactionDateTimeField
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.transactionDateTimeField = value
                Me.RaisePropertyChanged("TransactionDateTime")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>
        Public Property TransactionType() As String
            Get
                Return Me.transactionTypeField
            End Get
            Set(ByVal value As String)
                ' TransactionType is free text. No check here limits it to the movement categories
                ' covered by the Qty/COGS pairs below.
                Me.transactionTypeField = value
                Me.RaisePropertyChanged("TransactionType")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>
        Public Property QtyBegin() As Double
            Get
                ' QtyBegin at Order 18 opens the run of paired elements, where each Qty property
                ' is immediately followed by its COGS property. The run goes from QtyBegin 18 and
                ' COGSBegin 19 through QtyCorrection 44 and COGSCorrection 45, giving 14 pairs and
                ' 28 elements.
                Return Me.qtyBeginField
            End Get
            Set(ByVal value As Double)
                Me.qtyBeginField = value
                Me.RaisePropertyChanged("QtyBegin")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>
        Public Property COGSBegin() As Double
            Get
                ' COGSBegin is independent of QtyBegin. The class does not derive one from the
                ' other, so each must be set explicitly.
                Return Me.cOGSBeginField
            End Get
            Set(ByVal value As Double)
                Me.cOGSBeginField = value
                Me.RaisePropertyChanged("COGSBegin")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>
        Public Property QtyPurchase() As Double
            Get
                Return Me.qtyPurchaseField
            End Get
            Set(ByVal value As Double)
                Me.qtyPurchaseField = value
                Me.RaisePropertyChanged("QtyPurchase")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>
        Public Property COGSPurchase() As Double
            Get
                Return Me.cOGSPurchaseField
            End Get
            Set(ByVal value As Double)
                Me.cOGSPurchaseField = value
                Me.RaisePropertyChanged("COGSPurchase")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>
        Public Property QtyPurchaseRet() As Double
            Get
                Return Me.qtyPurchaseRetField
            End Get
            Set(ByVal value As Double)
                Me.qtyPurchaseRetField = value
                Me.RaisePropertyChanged("QtyPurchaseRet")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>
        Public Property COGPurchaseRet() As Double
            Get
                ' Order 23 places this element between QtyPurchaseRet (22) and QtyTransferRcv
                ' (24). Changing the number moves the element within the written sequence.
                Return Me.cOGPurchaseRetField
            End Get
            Set(ByVal value As Double)
                Me.cOGPurchaseRetField = value
                Me.RaisePropertyChanged("COGPurchaseRet")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>
        Public Property QtyTransferRcv() As Double
            Get
                Return Me.qtyTransferRcvField
            End Get
            Set(ByVal value As Double)
                Me.qtyTransferRcvField = value
                Me.RaisePropertyChanged("QtyTransferRcv")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>
        Public Property COGSTransferRcv() As Double
            Get
                Return Me.cOGSTransferRcvField
            End Get
            Set(ByVal value As Double)
                Me.cOGSTransferRcvField = value
                Me.RaisePropertyChanged("COGSTransferRcv")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>
        Public Property QtyTransferSend() As Double
            Get
                Return Me.qtyTransferSendField
            End Get
            Set(ByVal value As Double)
                Me.qtyTransferSendField = value
                Me.RaisePropertyChanged("QtyTransferSend")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>
        Public Property COGSTransferSend() As Double
            Get
                Return Me.cOGSTransferSendField
            End Get
            Set(ByVal value As Double)
                Me.cOGSTransferSendField = value
                Me.RaisePropertyChanged("COGSTransferSend")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>
        Public Property QtyPOS() As Double
            Get
                Return Me.qtyPOSField
            End Get
            Set(ByVal value As Double)
                ' Being Double, these figures are subject to binary rounding. For example, 0.1 and
                ' 0.2 summed across rows do not give exactly 0.3, so totals built from them are
                ' approximate.
                Me.qtyPOSField = value
                Me.RaisePropertyChanged("QtyPOS")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=29)>
        Public Property COGSPOS() As Double
            Get
                Return Me.cOGSPOSField
            End Get
            Set(ByVal value As Double)
                Me.cOGSPOSField = value
                Me.RaisePropertyChanged("COGSPOS")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=30)>
        Public Property QtyPOSReturn() As Double
            Get
                Return Me.qtyPOSReturnField
            End Get
            Set(ByVal value As Double)
                Me.qtyPOSReturnField = value
                Me.RaisePropertyChanged("QtyPOSReturn")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=31)>
        Public Property COGSPOSReturn() As Double
            Get
                Return Me.cOGSPOSReturnField
            End Get
            Set(ByVal value As Double)
                Me.cOGSPOSReturnField = value
                Me.RaisePropertyChanged("COGSPOSReturn")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=32)>
        Public Property QtyDO() As Double
            Get
                ' Each movement setter raises its own notification. Filling all 28 movement
                ' properties therefore makes 28 separate RaisePropertyChanged calls rather than
                ' one for the row.
                Return Me.qtyDOField
            End Get
            Set(ByVal value As Double)
                Me.qtyDOField = value
                Me.RaisePropertyChanged("QtyDO")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>
        Public Property COGSDO() As Double
            Get
                Return Me.cOGSDOField
            End Get
            Set(ByVal value As Double)
                Me.cOGSDOField = value
                Me.RaisePropertyChanged("COGSDO")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>
        Public Property QtySalesRet() As Double
            Get
                Return Me.qtySalesRetField
            End Get
            Set(ByVal value As Double)
                Me.qtySalesRetField = value
                Me.RaisePropertyChanged("QtySalesRet")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>
        Public Property COGSSalesRet() As Double
            Get
                Return Me.cOGSSalesRetField
            End Get
            Set(ByVal value As Double)
                Me.cOGSSalesRetField = value
                Me.RaisePropertyChanged("COGSSalesRet")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=36)>
        Public Property QtyProduction() As Double
            Get
                Return Me.qtyProductionField
            End Get
            Set(ByVal value As Double)
                Me.qtyProductionField = value
                Me.RaisePropertyChanged("QtyProduction")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=37)>
        Public Property COGSProduction() As Double
            Get
                Return Me.cOGSProductionField
            End Get
            Set(ByVal value As Double)
                Me.cOGSProductionField = value
                Me.RaisePropertyChanged("COGSProduction")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=38)>
        Public Property QtyWaste() As Double
            Get
                Return Me.qtyWasteField
            End Get
            Set(ByVal value As Double)
                Me.qtyWasteField = value
                Me.RaisePropertyChanged("QtyWaste")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=39)>
        Public Property COGSWaste() As Double
            Get
                Return Me.cOGSWasteField
            End Get
            Set(ByVal value As Double)
                Me.cOGSWasteField = value
                Me.RaisePropertyChanged("COGSWaste")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=40)>
        Public Property QtyReconcile() As Double
            Get
                ' QtyReconcile, QtyError and QtyCorrection are plain Double like the other
                ' movement figures, so negative values are kept as they arrive. No setter checks
                ' range or sign.
                Return Me.qtyReconcileField
            End Get
            Set(ByVal value As Double)
                Me.qtyReconcileField = value
                Me.RaisePropertyChanged("QtyReconcile")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=41)>
        Public Property COGSReconcile() As Double
            Get
                Return Me.cOGSReconcileField
            End Get
            Set(ByVal value As Double)
                Me.cOGSReconcileField = value
                Me.RaisePropertyChanged("COGSReconcile")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=42)>
        Public Property QtyError() As Double
            Get
                Return Me.qtyErrorField
            End Get
            Set(ByVal value As Double)
                Me.qtyErrorField = value
                Me.RaisePropertyChanged("QtyError")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=43)>
        Public Property COGSError() As Double
            Get
                Return Me.cOGSErrorField
            End Get
            Set(ByVal value As Double)
                Me.cOGSErrorField = value
                Me.RaisePropertyChanged("COGSError")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=44)>
        Public Property QtyCorrection() As Double
            Get
                Return Me.qtyCorrectionField
            End Get
            Set(ByVal value As Double)
                Me.qtyCorrectionField = value
                Me.RaisePropertyChanged("QtyCorrection")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=45)>
        Public Property COGSCorrection() As Double
            Get
                ' COGSCorrection closes the element sequence at Order 45, so a property appended
                ' after it would take 46.
                Return Me.cOGSCorrectionField
            End Get
            Set(ByVal value As Double)
                Me.cOGSCorrectionField = value
                Me.RaisePropertyChanged("COGSCorrection")
            End Set
        End Property
    End Class

End Namespace
