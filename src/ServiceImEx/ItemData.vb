' Defines XML-serializable records for items, item groups, group memberships and bill-of-materials
' rows, plus list wrappers that carry them in bulk. Each class is a property bag. Every public
' property writes a private backing field and then raises a change notification naming itself, so
' any PropertyChanged listener sees each edit. XmlSerializer reads and writes elements in the
' sequence fixed by each Order value. ItemList nests ItemData, which holds one I_Item header with
' I_ItemUnit and I_ItemZone arrays, while ItemGroupList and BOMList each wrap a single array. The
' entity classes inherit EntityObject and call its RaisePropertyChanged; the list wrappers
' implement INotifyPropertyChanged themselves.
Namespace ServiceImEx
    <System.Xml.Serialization.XmlType(Namespace:="http://tempuri.org/")>
    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable]>
    Partial Public Class I_ItemGroup
        Inherits EntityObject
        ''' <summary>
        ''' Item group record: an ID and name plus entry and update audit stamps. Order values 0 to
        ''' 5 fix the element sequence regardless of where the properties sit in the source. Once
        ''' Order is set on one serialized member, XmlSerializer requires it on every serialized
        ''' public member of the type, so any property added here needs its own Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Order:=0)>
        Public Property ItemGroupID As String
            Get
                Return Me.itemGroupIDField
            End Get

            Set(value As String)
                Me.itemGroupIDField = value
                ' The event fires after the field is written, so handlers reading ItemGroupID
                ' already see the new value. It fires on every assignment, even when the value is
                ' unchanged. The string must match the property name exactly, so renaming the
                ' property means updating this literal too; the same holds for every setter in
                ' this file.
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property
        <System.Xml.Serialization.XmlElement(Order:=1)>
        Public Property ItemGroupName As String
            Get
                Return Me.itemGroupNameField
            End Get

            Set(value As String)
                Me.itemGroupNameField = value
                Me.RaisePropertyChanged("ItemGroupName")
            End Set
        End Property
        ''' <summary>
        ''' Backing fields are private, so XmlSerializer ignores them and handles only the public
        ''' properties. Under [Serializable] binary serialization, it is these fields that get
        ''' stored.
        ''' </summary>
        Private itemGroupIDField As String

        Private itemGroupNameField As String
        ''' <summary>
        ''' String properties carry no IsNullable, so a Nothing value is written by leaving the
        ''' element out, and a missing element leaves the property as Nothing after reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Order:=2)>
        Public Property EntryUser As String
            Get
                Return Me.entryUserField
            End Get

            Set(value As String)
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        ''' <summary>
        ''' IsNullable makes a Nothing date travel as an element marked xsi:nil instead of being
        ''' omitted, so the XML distinguishes an explicit null from an absent element. On reading,
        ''' both cases leave EntryDate as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(IsNullable:=True, Order:=3)>
        Public Property EntryDate As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        Private entryUserField As String

        Private entryDateField As System.Nullable(Of Date)
        ''' <summary>
        ''' UpdateUser and UpdateDate take Order 4 and 5, after the entry pair. A written
        ''' I_ItemGroup therefore reads ItemGroupID, ItemGroupName, EntryUser, EntryDate,
        ''' UpdateUser, UpdateDate.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(Order:=4)>
        Public Property UpdateUser As String
            Get
                Return Me.updateUserField
            End Get

            Set(value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        <System.Xml.Serialization.XmlElement(IsNullable:=True, Order:=5)>
        Public Property UpdateDate As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)
    End Class

    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Partial Public Class I_ItemGrouping
        Inherits EntityObject

        ''' <summary>
        ''' Membership row linking one ItemID to one ItemGroupID, with only an update stamp and no
        ''' entry stamp. ItemGroupID matches I_ItemGroup.ItemGroupID by value alone; nothing here
        ''' checks that the group or the item exists, or that the same pair appears only once.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property ItemGroupID As String
            Get
                Return Me.itemGroupIDField
            End Get

            Set(value As String)
                Me.itemGroupIDField = value
                Me.RaisePropertyChanged("ItemGroupID")
            End Set
        End Property

        ''' <summary>
        ''' ItemID comes second (Order 1), so each row is written group first, then item, then the
        ''' update stamp.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property ItemID As String
            Get
                Return Me.itemIDField
            End Get

            Set(value As String)
                Me.itemIDField = value
                Me.RaisePropertyChanged("ItemID")
            End Set
        End Property
        ''' <summary>
        ''' The field name itemGroupIDField repeats the one in I_ItemGroup, but each class owns its
        ''' own copy; the two are unrelated storage.
        ''' </summary>
        Private itemGroupIDField As String

        Private itemIDField As String
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property UpdateUser As String
            Get
                Return Me.updateUserField
            End Get

            Set(value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' As in I_ItemGroup, a Nothing UpdateDate is written as an xsi:nil element rather than
        ''' omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=3)>
        Public Property UpdateDate As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        Private updateUserField As String

        Private updateDateField As System.Nullable(Of Date)
    End Class

    ''' <summary>
    ''' Bulk wrapper carrying an array of ItemGroupData under one element. It does not inherit
    ''' EntityObject, so it declares its own PropertyChanged event and raiser.
    ''' </summary>
    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Public Class ItemGroupList
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' XmlArray writes an itemGroup wrapper element with one child per array entry. Because no
        ''' XmlArrayItem is given, each child is named after its element type. A Nothing array omits
        ''' the wrapper, while a zero-length array writes it empty. The setter replaces the array
        ''' reference and notifies. Changing an entry inside the array raises nothing here.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property itemGroup As ItemGroupData()
            Get
                Return Me.itemGroupField
            End Get

            Set(value As ItemGroupData())
                Me.itemGroupField = value
                Me.RaisePropertyChanged("itemGroup")
            End Set
        End Property
        ''' <summary>
        ''' Holds whatever array reference was assigned; the property hands the same reference back,
        ''' so callers share it.
        ''' </summary>
        Private itemGroupField As ItemGroupData()

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so only this class or a subclass can raise the event. RaiseEvent does nothing
        ''' when no handler is attached, so setting properties before anyone subscribes throws no
        ''' error.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Bulk wrapper for an array of I_BOM rows, shaped like ItemGroupList: one ordered array
    ''' property plus a self-declared PropertyChanged event.
    ''' </summary>
    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Public Class BOMList
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Serialized as a bom wrapper element with one I_BOM child per entry. A Nothing array
        ''' omits the wrapper, and an empty array writes it with no children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property bom As I_BOM()
            Get
                Return Me.bomField
            End Get

            Set(value As I_BOM())
                Me.bomField = value
                Me.RaisePropertyChanged("bom")
            End Set
        End Property
        Private bomField As I_BOM()

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same raiser pattern as ItemGroupList; the string passed in is used as-is, so it must
        ''' match the property name for listeners that filter by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Partial Public Class I_BOM
        Inherits EntityObject

        ''' <summary>
        ''' Bill-of-materials row relating ItemId to ItemIdSrc, each side with its own quantity and
        ''' unit: Qty with UOM, and QtySrc with UOMSrc. The class stores both pairs exactly as
        ''' given; no conversion between the two quantities happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property ItemId As String
            Get
                Return Me.itemIdField
            End Get

            Set(value As String)
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        Private itemIdField As String
        ''' <summary>
        ''' itemIdSrcField is declared ahead of its property. Field placement has no effect on the
        ''' XML layout, which follows Order alone.
        ''' </summary>
        Private itemIdSrcField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property ItemIdSrc As String
            Get
                Return Me.itemIdSrcField
            End Get

            Set(value As String)
                Me.itemIdSrcField = value
                Me.RaisePropertyChanged("ItemIdSrc")
            End Set
        End Property
        ''' <summary>
        ''' Quantities are Double?, so fractional amounts pass through unchanged. Because of
        ''' IsNullable, Nothing is written as an xsi:nil element, which stays distinct from an
        ''' explicit 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=2)>
        Public Property Qty As System.Nullable(Of Double)
            Get
                Return Me.qtyField
            End Get

            Set(value As System.Nullable(Of Double))
                Me.qtyField = value
                Me.RaisePropertyChanged("Qty")
            End Set
        End Property
        Private qtyField As System.Nullable(Of Double)

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property UOM As String
            Get
                Return Me.uOMField
            End Get

            Set(value As String)
                Me.uOMField = value
                Me.RaisePropertyChanged("UOM")
            End Set
        End Property
        Private uOMField As String
        ''' <summary>
        ''' With Orders 0 to 7, a written row reads ItemId, ItemIdSrc, Qty, UOM, QtySrc, UOMSrc,
        ''' UpdateUser, UpdateDate. For example, Qty 2.5 with UOM and QtySrc 1 with UOMSrc appear in
        ''' that interleaved sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)>
        Public Property QtySrc As System.Nullable(Of Double)
            Get
                Return Me.qtySrcField
            End Get

            Set(value As System.Nullable(Of Double))
                Me.qtySrcField = value
                Me.RaisePropertyChanged("QtySrc")
            End Set
        End Property
        Private qtySrcField As System.Nullable(Of Double)

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property UOMSrc As String
            Get
                Return Me.uOMSrcField
            End Get

            Set(value As String)
                Me.uOMSrcField = value
                Me.RaisePropertyChanged("UOMSrc")
            End Set
        End Property
        Private uOMSrcField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property UpdateUser As String
            Get
                Return Me.updateUserField
            End Get

            Set(value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        Private updateUserField As String
        ''' <summary>
        ''' Last element of the row (Order 7). A Nothing value still produces an xsi:nil element, so
        ''' every written I_BOM ends with an UpdateDate element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)>
        Public Property UpdateDate As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        Private updateDateField As System.Nullable(Of Date)
    End Class

    ''' <summary>
    ''' Aggregates one item: the I_Item header, then its unit rows, then its zone rows. No check
    ''' here ensures that the ItemId on each I_ItemUnit matches header.ItemId; the arrays hold
    ''' whatever the sender put in them.
    ''' </summary>
    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Public Class ItemData
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' header is a plain XmlElement without IsNullable, so a Nothing header is omitted on write
        ''' and stays Nothing after reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property header As I_Item
            Get
                Return Me.headerField
            End Get

            Set(value As I_Item)
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        Private headerField As I_Item

        ''' <summary>
        ''' With Orders 0, 1 and 2, a written ItemData lists header, then a uoms wrapper, then
        ''' zones. For example, an item with two units and no zones yields header, a uoms element
        ''' holding two I_ItemUnit children, and then either an empty zones element (zero-length
        ''' array) or no zones element at all (Nothing).
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>
        Public Property uoms As I_ItemUnit()
            Get
                Return Me.uomsField
            End Get

            Set(value As I_ItemUnit())
                Me.uomsField = value
                Me.RaisePropertyChanged("uoms")
            End Set
        End Property
        Private uomsField As I_ItemUnit()

        ''' <summary>
        ''' Assigning a new array replaces the reference and raises "zones". Edits to individual
        ''' I_ItemZone entries raise nothing on ItemData itself.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>
        Public Property zones As I_ItemZone()
            Get
                Return Me.zonesField
            End Get

            Set(value As I_ItemZone())
                Me.zonesField = value
                Me.RaisePropertyChanged("zones")
            End Set
        End Property
        Private zonesField As I_ItemZone()

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Each ItemData raises its own events. A listener on an ItemList is not told when a nested
        ''' ItemData changes, because nothing here forwards events upward.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Partial Public Class I_Item
        Inherits EntityObject

        ''' <summary>
        ''' Item master record with 27 serialized properties, Orders 0 through 26. It covers
        ''' identifiers and names, category and type, three barcodes, integer flags, unit and
        ''' pricing settings, audit stamps, export tracking and two status values. The Order numbers
        ''' are contiguous, so a new property needs Order 27 or a renumbering of those after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property ItemId As String
            Get
                Return Me.itemIdField
            End Get

            Set(value As String)
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        Private itemIdField As String
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property ItemName As String
            Get
                Return Me.itemNameField
            End Get

            Set(value As String)
                Me.itemNameField = value
                Me.RaisePropertyChanged("ItemName")
            End Set
        End Property
        Private itemNameField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property ItemStructName As String
            Get
                Return Me.itemStructNameField
            End Get

            Set(value As String)
                Me.itemStructNameField = value
                Me.RaisePropertyChanged("ItemStructName")
            End Set
        End Property
        Private itemStructNameField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property CategoryId As String
            Get
                Return Me.categoryIdField
            End Get

            Set(value As String)
                Me.categoryIdField = value
                Me.RaisePropertyChanged("CategoryId")
            End Set
        End Property
        Private categoryIdField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property ItemType As String
            Get
                Return Me.itemTypeField
            End Get

            Set(value As String)
                Me.itemTypeField = value
                Me.RaisePropertyChanged("ItemType")
            End Set
        End Property
        Private itemTypeField As String

        ''' <summary>
        ''' The three barcode slots are separate strings at Orders 5 to 7. Nothing here enforces
        ''' uniqueness across them or against other items, and an empty slot is simply omitted when
        ''' it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property Barcode1 As String
            Get
                Return Me.barcode1Field
            End Get

            Set(value As String)
                Me.barcode1Field = value
                Me.RaisePropertyChanged("Barcode1")
            End Set
        End Property
        Private barcode1Field As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property Barcode2 As String
            Get
                Return Me.barcode2Field
            End Get

            Set(value As String)
                Me.barcode2Field = value
                Me.RaisePropertyChanged("Barcode2")
            End Set
        End Property
        Private barcode2Field As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
        Public Property Barcode3 As String
            Get
                Return Me.barcode3Field
            End Get

            Set(value As String)
                Me.barcode3Field = value
                Me.RaisePropertyChanged("Barcode3")
            End Set
        End Property
        Private barcode3Field As String

        ''' <summary>
        ''' Active, BOM, OpenPrice, Konversi, PPN, StsSO and StsPO are Integer? rather than Boolean,
        ''' so any integer round-trips unchanged and Nothing is written as xsi:nil. This class
        ''' attaches no meaning to particular values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)>
        Public Property Active As System.Nullable(Of Integer)
            Get
                Return Me.activeField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.activeField = value
                Me.RaisePropertyChanged("Active")
            End Set
        End Property
        Private activeField As System.Nullable(Of Integer)

        ''' <summary>
        ''' This BOM is an Integer? property on I_Item. It is separate from the I_BOM class and from
        ''' BOMList.bom, and nothing links them here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)>
        Public Property BOM As System.Nullable(Of Integer)
            Get
                Return Me.bOMField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.bOMField = value
                Me.RaisePropertyChanged("BOM")
            End Set
        End Property
        Private bOMField As System.Nullable(Of Integer)

        ''' <summary>
        ''' BaseUOM and UOMOrder are plain strings. Nothing here checks that they appear among the
        ''' UOM values of the item's I_ItemUnit rows in ItemData.uoms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>
        Public Property BaseUOM As String
            Get
                Return Me.baseUOMField
            End Get

            Set(value As String)
                Me.baseUOMField = value
                Me.RaisePropertyChanged("BaseUOM")
            End Set
        End Property
        Private baseUOMField As String

        ''' <summary>
        ''' Double? like Point, so fractional values pass through. Nothing is written as xsi:nil
        ''' rather than as 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=11)>
        Public Property QtyMultiplyOrder As System.Nullable(Of Double)
            Get
                Return Me.qtyMultiplyOrderField
            End Get

            Set(value As System.Nullable(Of Double))
                Me.qtyMultiplyOrderField = value
                Me.RaisePropertyChanged("QtyMultiplyOrder")
            End Set
        End Property
        Private qtyMultiplyOrderField As System.Nullable(Of Double)

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=12)>
        Public Property OpenPrice As System.Nullable(Of Integer)
            Get
                Return Me.openPriceField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.openPriceField = value
                Me.RaisePropertyChanged("OpenPrice")
            End Set
        End Property
        Private openPriceField As System.Nullable(Of Integer)
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=13)>
        Public Property Konversi As System.Nullable(Of Integer)
            Get
                Return Me.konversiField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.konversiField = value
                Me.RaisePropertyChanged("Konversi")
            End Set
        End Property
        Private konversiField As System.Nullable(Of Integer)

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=14)>
        Public Property PPN As System.Nullable(Of Integer)
            Get
                Return Me.pPNField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.pPNField = value
                Me.RaisePropertyChanged("PPN")
            End Set
        End Property
        Private pPNField As System.Nullable(Of Integer)

        ''' <summary>
        ''' StatusItem is a free string, unlike the Integer? status fields StsSO and StsPO that
        ''' close the record.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>
        Public Property StatusItem As String
            Get
                Return Me.statusItemField
            End Get

            Set(value As String)
                Me.statusItemField = value
                Me.RaisePropertyChanged("StatusItem")
            End Set
        End Property
        Private statusItemField As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=16)>
        Public Property Point As System.Nullable(Of Double)
            Get
                Return Me.pointField
            End Get

            Set(value As System.Nullable(Of Double))
                Me.pointField = value
                Me.RaisePropertyChanged("Point")
            End Set
        End Property
        Private pointField As System.Nullable(Of Double)

        ''' <summary>
        ''' The entry and update stamps sit at Orders 17 to 20, between Point and UOMOrder, so they
        ''' are not the last elements in I_Item's XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>
        Public Property EntryUser As String
            Get
                Return Me.entryUserField
            End Get

            Set(value As String)
                Me.entryUserField = value
                Me.RaisePropertyChanged("EntryUser")
            End Set
        End Property
        Private entryUserField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=18)>
        Public Property EntryDate As System.Nullable(Of Date)
            Get
                Return Me.entryDateField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.entryDateField = value
                Me.RaisePropertyChanged("EntryDate")
            End Set
        End Property
        Private entryDateField As System.Nullable(Of Date)

        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>
        Public Property UpdateUser As String
            Get
                Return Me.updateUserField
            End Get

            Set(value As String)
                Me.updateUserField = value
                Me.RaisePropertyChanged("UpdateUser")
            End Set
        End Property
        Private updateUserField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=20)>
        Public Property UpdateDate As System.Nullable(Of Date)
            Get
                Return Me.updateDateField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.updateDateField = value
                Me.RaisePropertyChanged("UpdateDate")
            End Set
        End Property
        Private updateDateField As System.Nullable(Of Date)

        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>
        Public Property UOMOrder As String
            Get
                Return Me.uOMOrderField
            End Get

            Set(value As String)
                Me.uOMOrderField = value
                Me.RaisePropertyChanged("UOMOrder")
            End Set
        End Property
        Private uOMOrderField As String
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>
        Public Property MainSupplierId As String
            Get
                Return Me.mainSupplierIdField
            End Get

            Set(value As String)
                Me.mainSupplierIdField = value
                Me.RaisePropertyChanged("MainSupplierId")
            End Set
        End Property
        Private mainSupplierIdField As String

        ''' <summary>
        ''' ExportedFileNo and UploadDateTime are stored as given; no code here sets them
        ''' automatically when a record is written or read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>
        Public Property ExportedFileNo As String
            Get
                Return Me.exportedFileNoField
            End Get

            Set(value As String)
                Me.exportedFileNoField = value
                Me.RaisePropertyChanged("ExportedFileNo")
            End Set
        End Property
        Private exportedFileNoField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=24)>
        Public Property UploadDateTime As System.Nullable(Of Date)
            Get
                Return Me.uploadDateTimeField
            End Get

            Set(value As System.Nullable(Of Date))
                Me.uploadDateTimeField = value
                Me.RaisePropertyChanged("UploadDateTime")
            End Set
        End Property
        Private uploadDateTimeField As System.Nullable(Of Date)

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=25)>
        Public Property StsSO As System.Nullable(Of Integer)
            Get
                Return Me.stsSOField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.stsSOField = value
                Me.RaisePropertyChanged("StsSO")
            End Set
        End Property
        Private stsSOField As System.Nullable(Of Integer)
        ''' <summary>
        ''' StsPO at Order 26 is the final element of every written I_Item, and IsNullable makes it
        ''' present even when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=26)>
        Public Property StsPO As System.Nullable(Of Integer)
            Get
                Return Me.stsPOField
            End Get

            Set(value As System.Nullable(Of Integer))
                Me.stsPOField = value
                Me.RaisePropertyChanged("StsPO")
            End Set
        End Property
        Private stsPOField As System.Nullable(Of Integer)
    End Class

    <System.ComponentModel.DesignerCategoryAttribute("code"), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"), DebuggerStepThrough()>
    Partial Public Class I_ItemUnit
        Inherits EntityObject

        ''' <summary>
        ''' Per-unit row for an item: a UOM code with its Factor, three dimensions measured in
        ''' SizeUnit, and two weights measured in WeightUnit. Here all backing fields come first,
        ''' and the Double? and Date? shorthand is the same type as the System.Nullable(Of Double)
        ''' and System.Nullable(Of Date) used elsewhere in the file.
        ''' </summary>
        Private itemIdField As String
        Private uOMField As String
        Private factorField As Double?
        Private lengthField As Double?
        Private widthField As Double?
        Private heightField As Double?
        Private sizeUnitField As String
        Private nettoField As Double?
        Private brutoField As Double?
        Private weightUnitField As String
        Private updateUserField As String
        Private updateDateField As Date?

        ''' <summary>
        ''' Accessors omit Me; they still read and write this instance's fields and call the
        ''' inherited RaisePropertyChanged, exactly like the other classes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)> Public Property ItemId() As String
            Get
                Return itemIdField
            End Get
            Set(value As String)
                itemIdField = value
                RaisePropertyChanged("ItemId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)> Public Property UOM() As String
            Get
                Return uOMField
            End Get
            Set(value As String)
                uOMField = value
                RaisePropertyChanged("UOM")
            End Set
        End Property

        ''' <summary>
        ''' Factor is stored as given. No conversion against the item's BaseUOM is performed in this
        ''' class, and Nothing is kept distinct from 0 by the xsi:nil marker.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=2)> Public Property Factor() As Double?
            Get
                Return factorField
            End Get
            Set(value As Double?)
                factorField = value
                RaisePropertyChanged("Factor")
            End Set
        End Property

        ''' <summary>
        ''' The brackets around Length only escape the identifier; the property and its XML element
        ''' are still named Length. The three dimensions carry no unit of their own and are read
        ''' together with SizeUnit at Order 6. For example, Length 2, Width 1 and Height 0.5 mean
        ''' nothing without that SizeUnit string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=3)> Public Property [Length]() As Double?
            Get
                Return lengthField
            End Get
            Set(value As Double?)
                lengthField = value
                RaisePropertyChanged("Length")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)> Public Property Width() As Double?
            Get
                Return widthField
            End Get
            Set(value As Double?)
                widthField = value
                RaisePropertyChanged("Width")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)> Public Property Height() As Double?
            Get
                Return heightField
            End Get
            Set(value As Double?)
                heightField = value
                RaisePropertyChanged("Height")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)> Public Property SizeUnit() As String
            Get
                Return sizeUnitField
            End Get
            Set(value As String)
                sizeUnitField = value
                RaisePropertyChanged("SizeUnit")
            End Set
        End Property

        ''' <summary>
        ''' Netto and Bruto are stored independently; nothing here requires Bruto to be at least
        ''' Netto. Both are expressed in the WeightUnit string at Order 9.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)> Public Property Netto() As Double?
            Get
                Return nettoField
            End Get
            Set(value As Double?)
                nettoField = value
                RaisePropertyChanged("Netto")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)> Public Property Bruto() As Double?
            Get
                Return brutoField
            End Get
            Set(value As Double?)
                brutoField = value
                RaisePropertyChanged("Bruto")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)> Public Property WeightUnit() As String
            Get
                Return weightUnitField
            End Get
            Set(value As String)
                weightUnitField = value
                RaisePropertyChanged("WeightUnit")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)> Public Property UpdateUser() As String
            Get
                Return updateUserField
            End Get
            Set(value As String)
                updateUserField = value
                RaisePropertyChanged("UpdateUser")
            End Set
        End Property

        ''' <summary>
        ''' Final element (Order 11) of a written I_ItemUnit, present as xsi:nil when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=11)> Public Property UpdateDate() As Date?
            Get
                Return updateDateField
            End Get
            Set(value As Date?)
                updateDateField = value
                RaisePropertyChanged("UpdateDate")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Top-level wrapper for a batch of ItemData, shaped like ItemGroupList and BOMList.
    ''' </summary>
    <DebuggerStepThrough, System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"), System.ComponentModel.DesignerCategoryAttribute("code"), [Serializable], System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>
    Public Class ItemList
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Each ItemData child nests its own header and arrays. The resulting XML depth is
        ''' ItemList, the item wrapper, ItemData, then header or the uoms and zones wrappers, then
        ''' the entity fields.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>
        Public Property item As ItemData()
            Get
                Return Me.itemField
            End Get

            Set(value As ItemData())
                Me.itemField = value
                Me.RaisePropertyChanged("item")
            End Set
        End Property
        Private itemField As ItemData()

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same raiser as the other wrappers. RaiseEvent is a no-op without subscribers, and the
        ''' name passed must match the property for listeners that filter by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
