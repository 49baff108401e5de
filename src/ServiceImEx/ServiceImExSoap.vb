' Declares the SOAP contract that a WCF channel uses to exchange data with a remote service. The
' operations fall into three groups: reads that return typed lists, pushes that send a typed list,
' and acknowledgements. A token string comes first on every call except branchPing. After it comes
' a date, a branch ID, a key or a list. Pushes return an ImExStatus and acknowledgements accept
' one and return an Integer, so that status type links the two directions, and several list types
' travel both ways. The interface holds no state and enforces no call order, and Option Strict Off
' allows implicit narrowing and late binding across the file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Xml.Serialization

Namespace ServiceImEx
    
    ''' <summary>
    ''' ConfigurationName is the name that an endpoint's contract setting in the application
    ''' configuration must match for this interface to be bound, so editing that string breaks the
    ''' match. Renaming the interface does not. The GeneratedCode attribute marks the interface as
    ''' produced by a ServiceModel tool. Calls made through a channel for this contract become SOAP
    ''' request messages whose shape comes entirely from the attributes on each member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceImEx.ServiceImExSoap")>  _
    Public Interface ServiceImExSoap
        
        ''' <summary>
        ''' Every operation carries this same attribute set, with only the Action changing.
        ''' XmlSerializerFormat makes XmlSerializer shape the bodies, and SupportFaults extends that
        ''' to fault details. ReplyAction is the wildcard, not a named response action. Each Action
        ''' is the fixed namespace URI followed by the method name, and the receiving side
        ''' dispatches on that Action string. Renaming the .NET method therefore leaves the wire
        ''' unchanged, but editing the Action does not. The four known types, repeated on all 66
        ''' operations, register Entity Framework base types and the EntityKeyMember and
        ''' M_UserAttendance arrays with the serializer, so an operation added by copying should
        ''' keep them.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putUserAttendance", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putUserAttendance(ByVal token As String, ByVal list As UserAttendanceList) As ImExStatus
        
        ''' <summary>
        ''' The brackets around date only escape the Visual Basic keyword Date. The parameter is
        ''' still named date, and that name becomes its XML element name in the request wrapper. The
        ''' call blocks the calling thread until IsmartItemList arrives or a fault is raised as an
        ''' exception.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getIsmart", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getIsmart(ByVal token As String, ByVal [date] As Date) As IsmartItemList
        
        ''' <summary>
        ''' This is the only operation with no token and the only Sub. It sends a PingData and
        ''' expects nothing back. It is not marked IsOneWay, so it is still request-reply: the
        ''' caller waits for an empty reply, and a service fault still surfaces as an exception
        ''' here.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/branchPing", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Sub branchPing(ByVal data As PingData)
        
        ''' <summary>
        ''' Opens a run of reads that share the token-and-date request shape and differ only in
        ''' Action and result type. The contract only carries the date value. Whether it filters
        ''' anything is not expressed here.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getRegion", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getRegion(ByVal token As String, ByVal [date] As Date) As RegionList
        
        ''' <summary>
        ''' Sends the same arguments as getRegion but returns SubRegionList. The two requests are
        ''' distinguished only by their Action strings, so a copied Action would route this call to
        ''' the wrong operation.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSubRegion", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getSubRegion(ByVal token As String, ByVal [date] As Date) As SubRegionList
        
        ''' <summary>
        ''' The token travels as an ordinary body parameter, not a SOAP header, on this and every
        ''' other call that has one. An empty token is serialized like any other string, and the
        ''' contract does not reject it.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBranch", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getBranch(ByVal token As String, ByVal [date] As Date) As BranchList
        
        ''' <summary>
        ''' Takes the identical token-and-date arguments as getBranch but returns the distinct
        ''' BranchDetailList type. Code that consumes the result must use this type even though the
        ''' request is indistinguishable apart from its Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBranchDetail", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getBranchDetail(ByVal token As String, ByVal [date] As Date) As BranchDetailList
        
        ''' <summary>
        ''' Token-and-date read returning BranchGroupList. If the response body lacks the result
        ''' element, XmlSerializer leaves the return value as Nothing, so callers should test for
        ''' Nothing before iterating.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBranchGroup", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getBranchGroup(ByVal token As String, ByVal [date] As Date) As BranchGroupList
        
        ''' <summary>
        ''' Token-and-date read returning AccessGroupList. It has the same signature and attributes
        ''' as the neighbouring master-data reads, so copying one of them to add a new read requires
        ''' changing only the Action, the method name and the result type.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getAccessGroup", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getAccessGroup(ByVal token As String, ByVal [date] As Date) As AccessGroupList
        
        ''' <summary>
        ''' This is the first branch-scoped read: branchID sits between token and date. Parameter
        ''' names become element names, and parameter order sets element order in the request
        ''' wrapper, so renaming or reordering these parameters changes the message the service
        ''' receives.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getUser", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getUser(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As UserList
        
        ''' <summary>
        ''' The date argument is a .NET DateTime serialized by XmlSerializer as an XML dateTime. A
        ''' value whose Kind is Local carries its offset and an Unspecified one does not, so the
        ''' same wall-clock value can read differently on the far side.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getUOM", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getUOM(ByVal token As String, ByVal [date] As Date) As UOMList
        
        ''' <summary>
        ''' Token-and-date read returning ItemCategoryTypeList. It is defined separately from
        ''' getItemCategory below, and the two result types are not interchangeable despite the
        ''' similar names.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemCategoryType", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getItemCategoryType(ByVal token As String, ByVal [date] As Date) As ItemCategoryTypeList
        
        ''' <summary>
        ''' Token-and-date read returning ItemCategoryList. Its request differs from
        ''' getItemCategoryType's only in the Action, so the Action strings are what keep the two
        ''' reads apart.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemCategory", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getItemCategory(ByVal token As String, ByVal [date] As Date) As ItemCategoryList
        
        ''' <summary>
        ''' Token-and-date read returning ItemList. Per-branch item data comes from getItemDetail,
        ''' which adds a branchId. This call takes no branch argument at all.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItem", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getItem(ByVal token As String, ByVal [date] As Date) As ItemList
        
        ''' <summary>
        ''' Token-and-date read returning BOMList. As with the other reads, a service-side failure
        ''' reaches the caller as a fault exception rather than as an empty list.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getBOM", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getBOM(ByVal token As String, ByVal [date] As Date) As BOMList
        
        ''' <summary>
        ''' Token-and-date read returning ItemGroupList, with the same attribute set and known types
        ''' as every other operation in the contract.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemGroup", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getItemGroup(ByVal token As String, ByVal [date] As Date) As ItemGroupList
        
        ''' <summary>
        ''' Token-and-date read returning ZoneList. It closes the run of unscoped master-data reads.
        ''' The next operation, getPriceChange, returns to the branch-scoped form.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getZone", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getZone(ByVal token As String, ByVal [date] As Date) As ZoneList
        
        ''' <summary>
        ''' Branch-scoped read with a date. branchID precedes date exactly as in getUser, and that
        ''' position is part of the request layout.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPriceChange", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getPriceChange(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As PriceChangeList
        
        ''' <summary>
        ''' Token-and-date read returning MemberGroupList. The individual member reads and writes
        ''' that follow use different argument shapes.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getMemberGroup", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getMemberGroup(ByVal token As String, ByVal [date] As Date) As MemberGroupList
        
        ''' <summary>
        ''' This is the only read keyed by a free-form string, strKey, instead of a date or branch.
        ''' The contract places no format on the key, so whatever string is passed, including an
        ''' empty one, is sent as given.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getMember", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getMember(ByVal token As String, ByVal strKey As String) As MemberDataList
        
        ''' <summary>
        ''' The parameter here is spelled branchId with a lowercase d, while getUser, getPriceChange
        ''' and getPromo use branchID. XML element names are case-sensitive, so making the spelling
        ''' uniform would change this request on the wire.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getItemDetail", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getItemDetail(ByVal token As String, ByVal branchId As String, ByVal [date] As Date) As ItemDetailList
        
        ''' <summary>
        ''' Token-and-date read returning CouponGroupList. Unlike coupons themselves, coupon groups
        ''' have no matching push operation in this contract.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCouponGroup", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getCouponGroup(ByVal token As String, ByVal [date] As Date) As CouponGroupList
        
        ''' <summary>
        ''' Returns CouponList, the same type putCoupon accepts. A list read here can therefore be
        ''' sent back without conversion, and any change to CouponList affects both directions at
        ''' once.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCoupon", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getCoupon(ByVal token As String, ByVal [date] As Date) As CouponList
        
        ''' <summary>
        ''' This push takes the CouponList type that getCoupon returns and answers with an
        ''' ImExStatus. The same ImExStatus type is also the argument of the confirm operations.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putCoupon", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putCoupon(ByVal token As String, ByVal list As CouponList) As ImExStatus
        
        ''' <summary>
        ''' Branch-scoped read with a date returning PromoList. It uses the uppercase branchID
        ''' spelling.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPromo", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getPromo(ByVal token As String, ByVal branchID As String, ByVal [date] As Date) As PromoList
        
        ''' <summary>
        ''' Token-and-date read returning SupplierList. Supplier prices come from the two operations
        ''' that follow, which share a single result type.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSupplier", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getSupplier(ByVal token As String, ByVal [date] As Date) As SupplierList
        
        ''' <summary>
        ''' Token-and-date read returning SupplierPriceList. getSupplierPrice2 returns the same type
        ''' selected a different way, so code handling the result can serve both calls.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSupplierPrice", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getSupplierPrice(ByVal token As String, ByVal [date] As Date) As SupplierPriceList
        
        ''' <summary>
        ''' Returns the same SupplierPriceList as getSupplierPrice, but is selected by supplierID
        ''' with no date. It needs its own name because a WCF contract rejects two operations with
        ''' the same name, and the distinct Action keeps the messages apart.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSupplierPrice2", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getSupplierPrice2(ByVal token As String, ByVal supplierID As String) As SupplierPriceList
        
        ''' <summary>
        ''' Branch-scoped read with no date. The acknowledgement goes through confirmPO, whose
        ''' argument is an ImExStatus rather than the POList itself.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPO", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getPO(ByVal token As String, ByVal branchID As String) As POList
        
        ''' <summary>
        ''' Takes an ImExStatus and returns a bare Integer whose meaning the contract does not
        ''' define, so caller and service must agree on the values. The contract does not require
        ''' getPO to be called first, and the channel will send this call on its own.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmPO", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmPO(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Push of a GRList. It has no read or confirm counterpart here, so the returned ImExStatus
        ''' is the caller's only synchronous result.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putGR", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putGR(ByVal token As String, ByVal list As GRList) As ImExStatus
        
        ''' <summary>
        ''' Push of a PRetList, shaped like the other pushes: token, then list, then an ImExStatus
        ''' reply.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putPRet", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putPRet(ByVal token As String, ByVal list As PRetList) As ImExStatus
        
        ''' <summary>
        ''' Token-and-date read returning CustomerList. It is the last master-data style read before
        ''' the sales-order operations.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getCustomer", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getCustomer(ByVal token As String, ByVal [date] As Date) As CustomerList
        
        ''' <summary>
        ''' Branch-scoped read with no date returning SOList. SOList also travels the other way
        ''' through putSO, and confirmSO acknowledges with an ImExStatus.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getSO", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getSO(ByVal token As String, ByVal branchID As String) As SOList
        
        ''' <summary>
        ''' Same shape as confirmPO: an ImExStatus in and an Integer out. Only the Action string
        ''' separates the two, so the correct Action matters more than the method name.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmSO", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmSO(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Accepts the SOList type that getSO returns, so a sales-order list can round-trip through
        ''' this contract. A change to SOList alters both the read and this push.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putSO", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putSO(ByVal token As String, ByVal list As SOList) As ImExStatus
        
        ''' <summary>
        ''' Push of a DOList, returning ImExStatus. The contract has no read for this list type.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putDO", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putDO(ByVal token As String, ByVal list As DOList) As ImExStatus
        
        ''' <summary>
        ''' Push of an SRetList, returning ImExStatus. It has the same shape as putPRet with a
        ''' different list type.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putSRet", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putSRet(ByVal token As String, ByVal list As SRetList) As ImExStatus
        
        ''' <summary>
        ''' Push of an OwnUseList, returning ImExStatus under its own Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putOwnUse", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putOwnUse(ByVal token As String, ByVal list As OwnUseList) As ImExStatus
        
        ''' <summary>
        ''' Push of a ReconcileList, returning ImExStatus. Like every push, it sends the whole list
        ''' in one request body, so the message size grows with the list.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putReconcile", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putReconcile(ByVal token As String, ByVal list As ReconcileList) As ImExStatus
        
        ''' <summary>
        ''' Push of a WasteList, returning ImExStatus under its own Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putWaste", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putWaste(ByVal token As String, ByVal list As WasteList) As ImExStatus
        
        ''' <summary>
        ''' Push of a PBList. The same type comes back from getPB, so this operation has a put, get
        ''' and confirm trio with putPB, getPB and confirmPB.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putPB", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putPB(ByVal token As String, ByVal list As PBList) As ImExStatus
        
        ''' <summary>
        ''' Branch-scoped read with no date returning PBList, the type putPB sends.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getPB", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getPB(ByVal token As String, ByVal branchID As String) As PBList
        
        ''' <summary>
        ''' Acknowledges with an ImExStatus and returns an Integer, matching the other confirm
        ''' operations exactly apart from its Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmPB", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmPB(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Push of a TransferList. getTransfer returns the same type, forming a put, get and
        ''' confirm trio with confirmTransfer.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putTransfer", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putTransfer(ByVal token As String, ByVal list As TransferList) As ImExStatus
        
        ''' <summary>
        ''' Branch-scoped read returning TransferList. The shared type means a transfer read here
        ''' has the same shape that putTransfer sends.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getTransfer", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getTransfer(ByVal token As String, ByVal branchID As String) As TransferList
        
        ''' <summary>
        ''' Confirmation for transfers: an ImExStatus in and an Integer out, under its own Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmTransfer", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmTransfer(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Push of a ReceiveList. This type is also returned by both getReceive and checkCancel, so
        ''' altering it affects three operations.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putReceive", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putReceive(ByVal token As String, ByVal list As ReceiveList) As ImExStatus
        
        ''' <summary>
        ''' Branch-scoped read returning ReceiveList, acknowledged through confirmReceive.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getReceive", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getReceive(ByVal token As String, ByVal branchID As String) As ReceiveList
        
        ''' <summary>
        ''' Confirmation for receives: an ImExStatus in and an Integer out.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmReceive", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmReceive(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Returns ReceiveList, the same type as getReceive, even though the call is named as a
        ''' cancel check. Its acknowledgement goes through confirmCancel rather than confirmReceive.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/checkCancel", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function checkCancel(ByVal token As String, ByVal branchID As String) As ReceiveList
        
        ''' <summary>
        ''' Confirmation paired with checkCancel by name, with the same ImExStatus-in and
        ''' Integer-out shape as the other confirm operations.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmCancel", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmCancel(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Push of a StockMovementList, returning ImExStatus. The two stock pushes that follow send
        ''' their own list types.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putStockMovement", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putStockMovement(ByVal token As String, ByVal list As StockMovementList) As ImExStatus
        
        ''' <summary>
        ''' The type is written stockDetailList with a lowercase s. Visual Basic matches type names
        ''' case-insensitively, so this resolves to the declared type whatever its casing. The
        ''' element name on the wire comes from the parameter list, not from the type.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putStockDetail", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putStockDetail(ByVal token As String, ByVal list As stockDetailList) As ImExStatus
        
        ''' <summary>
        ''' Push of a StockOnHandList, returning ImExStatus under its own Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putStockOnHand", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putStockOnHand(ByVal token As String, ByVal list As StockOnHandList) As ImExStatus
        
        ''' <summary>
        ''' Push of a ShiftList, returning ImExStatus. The BPP shift operations that follow use
        ''' separate list types.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putShift", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putShift(ByVal token As String, ByVal list As ShiftList) As ImExStatus
        
        ''' <summary>
        ''' Push of a BPPShiftList. The shift detail and payment data for the same area go through
        ''' the next two operations.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putBPPShift", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putBPPShift(ByVal token As String, ByVal list As BPPShiftList) As ImExStatus
        
        ''' <summary>
        ''' Push of a BPPShiftDetailList, returning ImExStatus.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putBPPShiftDetail", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putBPPShiftDetail(ByVal token As String, ByVal list As BPPShiftDetailList) As ImExStatus
        
        ''' <summary>
        ''' The method and Action are named putBPPPayment, but the argument type is BPPShiftPayList.
        ''' Any change must keep the type that the service expects, whatever the method is called.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putBPPPayment", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putBPPPayment(ByVal token As String, ByVal list As BPPShiftPayList) As ImExStatus
        
        ''' <summary>
        ''' Push of a POSList, returning ImExStatus under its own Action.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putPOS", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putPOS(ByVal token As String, ByVal list As POSList) As ImExStatus
        
        ''' <summary>
        ''' Push of a BPPList, returning ImExStatus. It is separate from the BPP shift pushes above.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putBPP", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putBPP(ByVal token As String, ByVal list As BPPList) As ImExStatus
        
        ''' <summary>
        ''' Branch-scoped read with no date returning WOProductionList. It is acknowledged through
        ''' confirmWOProduction, while production results go up through putProduction with a
        ''' different list type.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/getWOProduction", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function getWOProduction(ByVal token As String, ByVal branchID As String) As WOProductionList
        
        ''' <summary>
        ''' Confirmation for work-order production reads: an ImExStatus in and an Integer out.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/confirmWOProduction", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function confirmWOProduction(ByVal token As String, ByVal st As ImExStatus) As Integer
        
        ''' <summary>
        ''' Push of a ProductionList. Its type differs from the WOProductionList returned by
        ''' getWOProduction.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putProduction", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putProduction(ByVal token As String, ByVal list As ProductionList) As ImExStatus
        
        ''' <summary>
        ''' Push of a TopUpIsmartList, returning ImExStatus. Only getIsmart reads data on this side.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putTopUpIsmart", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putTopUpIsmart(ByVal token As String, ByVal list As TopUpIsmartList) As ImExStatus
        
        ''' <summary>
        ''' This is the only push with an argument after the list: branchId trails it, spelled with
        ''' a lowercase d as in getItemDetail. Both the position and the exact name are part of the
        ''' request wrapper, so they must not be changed independently of the service.
        ''' </summary>
        <System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/putMember", ReplyAction:="*"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.StructuralObject)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Objects.DataClasses.RelatedEnd)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.EntityKeyMember())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(M_UserAttendance()))>  _
        Function putMember(ByVal token As String, ByVal list As MemberList, ByVal branchId As String) As ImExStatus
    End Interface
    
End Namespace
