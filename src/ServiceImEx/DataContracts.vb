''' <summary>
''' The data contracts of the ImEx service that the client and EntityObject name and that the
''' generated files beside this one lack; no form fills them, so they carry no members yet.
''' </summary>
Namespace ServiceImEx

    ''' <summary>
    ''' T_GR declares no members of its own, so XmlSerializer reads and writes it only through the
    ''' public members it gets from EntityObject. XmlTypeAttribute sets only the namespace, so the
    ''' XML type name comes from the class name. Renaming the class therefore changes the name the
    ''' service's messages must use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_GR
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' T_GRDetail carries the same attribute set as T_GR. Serializable lets runtime serializers
    ''' accept it, DebuggerStepThrough makes the debugger step over its code, and
    ''' DesignerCategory("code") keeps Visual Studio from opening it in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_GRDetail
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' Any public read/write property added to T_PO would be serialized by XmlSerializer as a child
    ''' element in the namespace set by XmlTypeAttribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PO
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' T_PurchaseReturnDetail declares no constructor, so VB supplies the public parameterless one
    ''' XmlSerializer needs. Adding only a constructor with parameters would stop XmlSerializer from
    ''' creating instances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_PurchaseReturnDetail
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' T_WasteDetail inherits from EntityObject like the other detail types here, so code typed as
    ''' EntityObject can hold it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class T_WasteDetail
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' S_BPP takes its XML name, S_BPP, from the class name, in the same namespace as every other
    ''' type in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_BPP
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' S_BPPDetail has no members beyond those of EntityObject, so it serializes to the same
    ''' content EntityObject itself would produce.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_BPPDetail
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' S_BPPPaymentMethod follows the same pattern: an empty EntityObject subclass marked for XML
    ''' and runtime serialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_BPPPaymentMethod
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' S_POS2 keeps the digit in its name, and that name also becomes its XML type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_POS2
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' S_POS2Detail derives from EntityObject, not from S_POS2, so it shares nothing with S_POS2
    ''' beyond what EntityObject provides.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class S_POS2Detail
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' vWOProduction inherits from EntityObject and has no members of its own, like the other
    ''' entity types here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class vWOProduction
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' vWOProductionDetail is declared the same way and keeps the lowercase leading letter in its
    ''' XML name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class vWOProductionDetail
        Inherits EntityObject
    End Class

    ''' <summary>
    ''' Inherits Object is what VB gives any class by default. Unlike the types above, GRList gets
    ''' no members from EntityObject, so XmlSerializer writes it as an element with no children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GRList
        Inherits Object
    End Class

    ''' <summary>
    ''' BPPList, like GRList, derives directly from Object and has no members, so it serializes as
    ''' an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class BPPList
        Inherits Object
    End Class

    ''' <summary>
    ''' WOProductionList derives directly from Object, so it cannot be passed where an EntityObject
    ''' is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WOProductionList
        Inherits Object
    End Class

    ''' <summary>
    ''' POData derives directly from Object and has no members, so it serializes as an empty element
    ''' under its class name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class POData
        Inherits Object
    End Class

    ''' <summary>
    ''' POSData is declared the same way as POData; the two differ only in name, and so only in
    ''' their XML type names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class POSData
        Inherits Object
    End Class

End Namespace
