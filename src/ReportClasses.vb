''' <summary>
''' The report classes that the forms print through, in the plain form of the generated ones:
''' each names its report design. The report stand-in shows the rows that the program's own
''' queries give it; no designs ship.
''' </summary>

Public Class rpt_Transfer
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The class name and the design file name are kept identical here and in every class of this
    ''' file, so the design for rpt_Transfer is looked up under the name rpt_Transfer.rpt.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' The setter below discards its value, so assigning ResourceName has no effect and
            ' reading it afterwards still gives this literal. Renaming the design means editing
            ' this string.
            Return "rpt_Transfer.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' NewGenerator is pinned to True in the same way, with a literal getter and a setter that
    ''' ignores whatever it is given. Every class in this file returns True here.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' FullResourceName is ResourceName with "QuadeTo." in front, the same root namespace that the
    ''' QuadeTo.ServiceBPP types sit under. For example, "rpt_Transfer.rpt" becomes
    ''' "QuadeTo.rpt_Transfer.rpt".
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Neither string is built from the other, so renaming the design means changing both
            ' literals. Editing only one leaves the short and full names pointing at different
            ' files.
            Return "QuadeTo.rpt_Transfer.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_Canvassing repeats the rpt_Transfer shape exactly and declares no fields of its own. All it
''' adds to the base class is these three constant properties.
''' </summary>
Public Class rpt_Canvassing
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Canvassing.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' As in every class here, the full name is only the "QuadeTo." prefix joined to the short name
    ''' above it, with no folder or path between them.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_Canvassing.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PB follows the same pattern. Its short name is used unchanged in both literals, giving
''' rpt_PB.rpt and QuadeTo.rpt_PB.rpt.
''' </summary>
Public Class rpt_PB
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PB.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PB.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PBperCat shares no code with rpt_PB even though the two have the same shape, so an edit made
''' to one class does not carry over to the other.
''' </summary>
Public Class rpt_PBperCat
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PBperCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The literal keeps the mixed case of the class name, perCat included. Each class's
            ' strings are typed separately, so the compiler cannot catch a slip in case or
            ' spelling.
            Return "QuadeTo.rpt_PBperCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_GR has the same three overrides. Its properties return the same strings for every instance,
''' since none of them reads any state.
''' </summary>
Public Class rpt_GR
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_GR.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_GR.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PO and rpt_DO below differ by one letter in their strings. A typo that swaps the letters
''' would load the other design, and no compile error would flag it.
''' </summary>
Public Class rpt_PO
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PO.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PO.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_DO mirrors rpt_PO. Its three literals are the only thing that tells the two classes apart.
''' </summary>
Public Class rpt_DO
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_DO.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_DO.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_Waste has the same three overrides, resolving to rpt_Waste.rpt and QuadeTo.rpt_Waste.rpt.
''' </summary>
Public Class rpt_Waste
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Waste.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_Waste.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_SInv and rpt_PInv further down use the same naming scheme. As with rpt_PO and rpt_DO, only
''' their strings keep them apart.
''' </summary>
Public Class rpt_SInv
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_SInv.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_SInv.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_Reconcile keeps the plain rpt_ prefix. Its short and full names are rpt_Reconcile.rpt and
''' QuadeTo.rpt_Reconcile.rpt.
''' </summary>
Public Class rpt_Reconcile
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_Reconcile.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_Reconcile.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PriceTag uses the same layout, and its literals keep the capital T of the class name.
''' </summary>
Public Class rpt_PriceTag
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PriceTag.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PriceTag.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PRet follows the same pattern, resolving to rpt_PRet.rpt and QuadeTo.rpt_PRet.rpt.
''' </summary>
Public Class rpt_PRet
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PRet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PRet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PL and rpt_PLperCat below pair up in the same way as rpt_PB and rpt_PBperCat, as two
''' separate classes with no shared code.
''' </summary>
Public Class rpt_PL
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PL.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PL.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PLperCat has the same three overrides. Its literals repeat the perCat casing exactly as
''' written in the class name.
''' </summary>
Public Class rpt_PLperCat
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PLperCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PLperCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_PInv is the last class with the rpt_ prefix. Its full name is QuadeTo.rpt_PInv.rpt.
''' </summary>
Public Class rpt_PInv
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_PInv.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rpt_PInv.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' From here the prefix changes to rptSls_, with no underscore directly after rpt. The prefix is
''' part of both literals, so the design file names carry it too.
''' </summary>
Public Class rptSls_SalesMargin
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptSls_SalesMargin.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The full name follows the same rule as above: "QuadeTo." plus
            ' "rptSls_SalesMargin.rpt".
            Return "QuadeTo.rptSls_SalesMargin.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rptSls_POSUserDet has the same shape. Its strings keep the upper-case POS exactly as it appears
''' in the class name.
''' </summary>
Public Class rptSls_POSUserDet
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptSls_POSUserDet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rptSls_POSUserDet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rptSls_POSPerItemCat is a separate class with the same three overrides, resolving to
''' rptSls_POSPerItemCat.rpt.
''' </summary>
Public Class rptSls_POSPerItemCat
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptSls_POSPerItemCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rptSls_POSPerItemCat.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' The prefix changes again to rptMas_, and the pattern stays the same: the class name plus .rpt
''' for the short name, with "QuadeTo." in front for the full name.
''' </summary>
Public Class rptMas_StkOnHand
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptMas_StkOnHand.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rptMas_StkOnHand.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rptMas_ItemFastSlowMoving has the same three overrides. Its full name is
''' QuadeTo.rptMas_ItemFastSlowMoving.rpt.
''' </summary>
Public Class rptMas_ItemFastSlowMoving
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptMas_ItemFastSlowMoving.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rptMas_ItemFastSlowMoving.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Rpt_OOSStore starts with a capital R, and both ResourceName and FullResourceName repeat that
''' case, so the design file name keeps it as well.
''' </summary>
Public Class Rpt_OOSStore
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "Rpt_OOSStore.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.Rpt_OOSStore.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Rpt_BarcodeItem also starts with a capital R. A new report class in this file would copy this
''' shape and set both literals from the new class name.
''' </summary>
Public Class Rpt_BarcodeItem
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "Rpt_BarcodeItem.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The last full name is "QuadeTo." plus "Rpt_BarcodeItem.rpt". As everywhere above,
            ' the empty setter keeps this value fixed.
            Return "QuadeTo.Rpt_BarcodeItem.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
