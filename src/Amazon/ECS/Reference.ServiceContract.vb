Namespace Amazon.ECS

    ''' <summary>
    ''' ConfigurationName must equal the contract named by the client endpoint in the application
    ''' configuration, or no endpoint is found for this contract. Namespace qualifies the message
    ''' elements, so changing it means requests no longer match the schema the service expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", ConfigurationName:="Amazon.ECS.AWSECommerceServicePortType")>  _
    Public Interface AWSECommerceServicePortType
        
        ''' <summary>
        ''' Every operation below repeats this attribute set. Action is sent as the SOAP action
        ''' header and must match the service's name for the operation exactly. ReplyAction "*"
        ''' accepts a reply whatever its action. XmlSerializerFormat makes the XmlSerializer, not
        ''' the data contract serializer, handle the message types, so their Xml attributes define
        ''' the wire format. Each operation registers its own known types, so an array type added to
        ''' one list is not known to the others.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/Help", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function Help(ByVal request As Amazon.ECS.HelpRequest1) As Amazon.ECS.HelpResponse1
        
        ''' <summary>
        ''' The call is synchronous. It blocks the calling thread until the reply arrives or the
        ''' binding's timeout raises TimeoutException, so a call on the Windows Forms UI thread
        ''' freezes the form meanwhile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/ItemSearch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function ItemSearch(ByVal request As Amazon.ECS.ItemSearchRequest1) As Amazon.ECS.ItemSearchResponse1
        
        ''' <summary>
        ''' A fault reply comes back as a FaultException thrown from the call, not as a returned
        ''' response. A transport failure comes back as a CommunicationException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/ItemLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function ItemLookup(ByVal request As Amazon.ECS.ItemLookupRequest1) As Amazon.ECS.ItemLookupResponse1
        
        ''' <summary>
        ''' The request object is serialized when the call is made. Changing it after the call
        ''' returns has no effect on what was sent, and the same object can be passed again for a
        ''' second call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/BrowseNodeLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function BrowseNodeLookup(ByVal request As Amazon.ECS.BrowseNodeLookupRequest1) As Amazon.ECS.BrowseNodeLookupResponse1
        
        ''' <summary>
        ''' Operation names in one contract must be unique. Overloading ListSearch without giving
        ''' OperationContract a distinct Name makes WCF throw InvalidOperationException when it
        ''' builds the contract description, before any message is sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/ListSearch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function ListSearch(ByVal request As Amazon.ECS.ListSearchRequest1) As Amazon.ECS.ListSearchResponse1
        
        ''' <summary>
        ''' Action is set explicitly here, so renaming this method in the interface does not change
        ''' the SOAP action that goes out. Only the Action string picks the operation the service
        ''' runs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/ListLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function ListLookup(ByVal request As Amazon.ECS.ListLookupRequest1) As Amazon.ECS.ListLookupResponse1
        
        ''' <summary>
        ''' Every Action value shares one base URI, and that base differs from the contract
        ''' Namespace. The two are set separately, so editing the Namespace leaves every Action as
        ''' it is, and the reverse also holds.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CustomerContentSearch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CustomerContentSearch(ByVal request As Amazon.ECS.CustomerContentSearchRequest1) As Amazon.ECS.CustomerContentSearchResponse1
        
        ''' <summary>
        ''' No operation in this interface has an asynchronous variant, with no Begin/End pair and
        ''' no Task return. A caller that must not block has to move the call onto another thread
        ''' itself.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CustomerContentLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CustomerContentLookup(ByVal request As Amazon.ECS.CustomerContentLookupRequest1) As Amazon.ECS.CustomerContentLookupResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/SimilarityLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function SimilarityLookup(ByVal request As Amazon.ECS.SimilarityLookupRequest1) As Amazon.ECS.SimilarityLookupResponse1
        
        ''' <summary>
        ''' Each operation has its own request and response pair, named after it with a 1 suffix.
        ''' The compiler therefore rejects passing one operation's request object to a different
        ''' operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/SellerLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function SellerLookup(ByVal request As Amazon.ECS.SellerLookupRequest1) As Amazon.ECS.SellerLookupResponse1
        
        ''' <summary>
        ''' A client channel that has faulted rejects every further call with
        ''' CommunicationObjectFaultedException. After a transport failure, create a new client
        ''' instead of retrying on the old one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CartGet", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CartGet(ByVal request As Amazon.ECS.CartGetRequest1) As Amazon.ECS.CartGetResponse1
        
        ''' <summary>
        ''' A TimeoutException means only that no reply arrived in time, not that the service did
        ''' nothing. Retrying CartAdd after a timeout may therefore apply the same change twice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CartAdd", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CartAdd(ByVal request As Amazon.ECS.CartAddRequest1) As Amazon.ECS.CartAddResponse1
        
        ''' <summary>
        ''' No IsInitiating or IsTerminating setting appears on CartCreate, CartAdd, CartModify,
        ''' CartClear or CartGet, so the contract imposes no order among them. Any order the caller
        ''' needs must be kept by the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CartCreate", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CartCreate(ByVal request As Amazon.ECS.CartCreateRequest1) As Amazon.ECS.CartCreateResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CartModify", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CartModify(ByVal request As Amazon.ECS.CartModifyRequest1) As Amazon.ECS.CartModifyResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/CartClear", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function CartClear(ByVal request As Amazon.ECS.CartClearRequest1) As Amazon.ECS.CartClearResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/TransactionLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function TransactionLookup(ByVal request As Amazon.ECS.TransactionLookupRequest1) As Amazon.ECS.TransactionLookupResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/SellerListingSearch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function SellerListingSearch(ByVal request As Amazon.ECS.SellerListingSearchRequest1) As Amazon.ECS.SellerListingSearchResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/SellerListingLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function SellerListingLookup(ByVal request As Amazon.ECS.SellerListingLookupRequest1) As Amazon.ECS.SellerListingLookupResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/TagLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function TagLookup(ByVal request As Amazon.ECS.TagLookupRequest1) As Amazon.ECS.TagLookupResponse1
        
        ''' <summary>
        ''' The response object is built fresh from each reply. Two calls never hand back the same
        ''' instance, and changing one result does not touch another.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/VehicleSearch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function VehicleSearch(ByVal request As Amazon.ECS.VehicleSearchRequest1) As Amazon.ECS.VehicleSearchResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/VehiclePartSearch", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function VehiclePartSearch(ByVal request As Amazon.ECS.VehiclePartSearchRequest1) As Amazon.ECS.VehiclePartSearchResponse1
        
        ''' <summary>
        ''' Calling an operation through a client that has already been closed throws
        ''' ObjectDisposedException. Each sequence of calls needs a client that is still open.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/VehiclePartLookup", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function VehiclePartLookup(ByVal request As Amazon.ECS.VehiclePartLookupRequest1) As Amazon.ECS.VehiclePartLookupResponse1
        
        ''' <summary>
        ''' This is the only operation whose parameter type has no 1 suffix, while its response type
        ''' keeps the suffix. The request and response names here do not follow the pairing used by
        ''' every other operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://soap.amazon.com/MultiOperation", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.TransactionItem())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.BrowseNode())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.Property())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Amazon.ECS.VariationAttribute()))>  _
        Function MultiOperation(ByVal request As Amazon.ECS.MultiOperationRequest) As Amazon.ECS.MultiOperationResponse1
        
    End Interface
    
    ''' <summary>
    ''' AnonymousType means the schema declares this type inline, so the enum's own name never
    ''' appears on the wire, only its member values. A member without XmlEnum is sent and read as
    ''' its exact identifier, so renaming it changes the wire text. A received value that matches no
    ''' member makes XmlSerializer throw while reading, which fails the whole call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum AudienceRating
        
        ''' <summary>
        ''' G is member zero, so an unassigned field of this type holds G rather than no rating.
        ''' </summary>
        G
        
        ''' <summary>
        ''' PG is 1 and PG13 is 2. The wire text comes from the name or the XmlEnum text, never from
        ''' the integer. Inserting a member shifts every later integer without changing what is
        ''' sent, which breaks any integer stored elsewhere.
        ''' </summary>
        PG
        
        ''' <summary>
        ''' A hyphen isn't legal in an identifier, so XmlEnum carries the wire text.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("PG-13")>  _
        PG13
        
        ''' <summary>
        ''' XmlSerializer matches enum text case-sensitively. A reply carrying r instead of R
        ''' matches no member, so the read throws and the call fails.
        ''' </summary>
        R
        
        ''' <summary>
        ''' Among the lettered ratings, only PG13 and NC17 need XmlEnum, because only their wire
        ''' text contains a hyphen. NC17 holds the integer 4.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("NC-17")>  _
        NC17
        
        ''' <summary>
        ''' NR is 5 and Unrated is 6. They are separate members with separate wire text, so a Select
        ''' Case that handles only one of them leaves the other unmatched.
        ''' </summary>
        NR
        
        Unrated
        
        ''' <summary>
        ''' An identifier can't start with a digit, so Item6 is sent and read as 6, Item12 as 12,
        ''' and so on.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("6")>  _
        Item6
        
        ''' <summary>
        ''' Item6 holds 7, Item12 holds 8, Item16 holds 9 and Item18 holds 10. The integer never
        ''' equals the age in the wire text, so CInt(Item12) gives 8, not 12.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("12")>  _
        Item12
        
        <System.Xml.Serialization.XmlEnumAttribute("16")>  _
        Item16
        
        <System.Xml.Serialization.XmlEnumAttribute("18")>  _
        Item18
        
        ''' <summary>
        ''' FamilyViewing is 11, the highest value. With twelve members, Enum.IsDefined returns True
        ''' for AudienceRating only for 0 through 11.
        ''' </summary>
        FamilyViewing
    End Enum
    
    ''' <summary>
    ''' The enum is not marked Flags, so MoveToCart Or SaveForLater is 0 Or 1, which is 1, the same
    ''' as SaveForLater alone. Combining the values cannot express both actions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum CartModifyRequestItemAction
        
        ''' <summary>
        ''' MoveToCart is member zero and so is the value of any unset field of this type.
        ''' </summary>
        MoveToCart
        
        SaveForLater
    End Enum
    
    ''' <summary>
    ''' The members are All 0, New 1, Used 2, Collectible 3 and Refurbished 4. Any integer above 4
    ''' cast to Condition has no name and throws when XmlSerializer writes it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum Condition
        
        ''' <summary>
        ''' All is member zero and so is the default of an unset field.
        ''' </summary>
        All
        
        ''' <summary>
        ''' Brackets escape the New keyword, and the wire value is still New.
        ''' </summary>
        [New]
        
        Used
        
        Collectible
        
        Refurbished
    End Enum
    
    ''' <summary>
    ''' Ship is member zero, so an unset field of this type holds Ship. ISPU is 1, and its
    ''' identifier is also its exact wire text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum DeliveryMethod
        
        Ship
        
        ISPU
    End Enum
    
    ''' <summary>
    ''' Operation is 0 and ResponseGroup is 1, so an unset field of this type holds Operation rather
    ''' than having no value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum HelpRequestHelpType
        
        Operation
        
        ResponseGroup
    End Enum
    
    ''' <summary>
    ''' ASIN is 0, UPC 1, SKU 2, EAN 3 and ISBN 4. Each identifier, in capitals, is its wire text,
    ''' so a differently cased value in a reply does not match and the read throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum ItemLookupRequestIdType
        
        ASIN
        
        UPC
        
        SKU
        
        EAN
        
        ISBN
    End Enum
    
    ''' <summary>
    ''' With one member, every named value of this type, including the default zero, is Available. A
    ''' cast from any other integer still compiles, but it has no name and XmlSerializer throws when
    ''' writing it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum ItemSearchRequestAvailability
        
        Available
    End Enum
    
    ''' <summary>
    ''' WishList is 0, WeddingRegistry 1, BabyRegistry 2 and Listmania 3. ListSearchRequestListType
    ''' gives the shared names the same integers, so casting from that type to this one lands on the
    ''' same name. Casting Listmania, 3, the other way has no name there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum ListListType
        
        WishList
        
        WeddingRegistry
        
        BabyRegistry
        
        Listmania
    End Enum
    
    ''' <summary>
    ''' Same names as ListListType but in another order, so the integer values differ:
    ''' WeddingRegistry is 1 there and 2 here. Convert between the two by name, never by casting the
    ''' number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum ListLookupRequestListType
        
        WishList
        
        ''' <summary>
        ''' Listmania is 1 here but 3 in ListListType. Casting this member to ListListType by
        ''' integer yields WeddingRegistry.
        ''' </summary>
        Listmania
        
        WeddingRegistry
        
        BabyRegistry
    End Enum
    
    ''' <summary>
    ''' This has no Listmania member, so converting ListListType.Listmania to this type by name
    ''' fails, and Enum.Parse throws ArgumentException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum ListSearchRequestListType
        
        WishList
        
        WeddingRegistry
        
        ''' <summary>
        ''' BabyRegistry is 2, the highest value in this type. Casting 3 to this type gives an
        ''' unnamed value that throws when written.
        ''' </summary>
        BabyRegistry
    End Enum
    
    ''' <summary>
    ''' Parents is 0 and Children is 1, so an unset field of this type holds Parents.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum RelatedItemsRelationship
        
        Parents
        
        Children
    End Enum
    
    ''' <summary>
    ''' ASIN is 2 here but 0 in ItemLookupRequestIdType, and SKU is 3 here against 2 there. Map
    ''' between the two by name, not by integer cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum SellerListingLookupRequestIdType
        
        ''' <summary>
        ''' Exchange is member zero, so an unset field of this type holds Exchange. The unset
        ''' default of ItemLookupRequestIdType is ASIN instead.
        ''' </summary>
        Exchange
        
        Listing
        
        ASIN
        
        SKU
    End Enum
    
    ''' <summary>
    ''' Open is 0 and Closed is 1, so an unset field of this type holds Open.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum SellerListingSearchRequestOfferStatus
        
        Open
        
        Closed
    End Enum
    
    ''' <summary>
    ''' Intersection is the zero default. Refer to the member Random through the enum name, because
    ''' Random on its own names the System.Random class under the System import.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum SimilarityLookupRequestSimilarityType
        
        Intersection
        
        Random
    End Enum
    
    ''' <summary>
    ''' Item is 0, ListmaniaList 1 and Guide 2, so an unset field of this type holds Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Enum TagTagType
        
        Item
        
        ''' <summary>
        ''' ListmaniaList is its own wire text and is a different name from the Listmania members of
        ''' the list enums. Converting by name between this type and those enums fails.
        ''' </summary>
        ListmaniaList
        
        ''' <summary>
        ''' Guide is 2, the highest value. Any larger integer cast to TagTagType has no name and
        ''' throws when XmlSerializer writes it.
        ''' </summary>
        Guide
    End Enum
    
End Namespace
