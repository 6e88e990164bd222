' Calls a remote SOAP service through a WCF ClientBase channel, giving each contract operation
' three layers of methods. A public method such as ItemSearch takes the bare operation object and
' wraps it in a fresh request message (ItemSearchRequest1). It calls the operation through the
' AWSECommerceServicePortType interface, then returns the body property of the response message.
' That interface call reaches a private Implements method, which forwards to a public advanced
' method that sends the message on MyBase.Channel. Constructors only choose where ClientBase gets
' its binding and address, and every operation shares the one channel the base class owns.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Amazon.ECS
    
    ''' <summary>
    ''' The class implements the contract interface itself, so it can be used either as a typed
    ''' client or as an AWSECommerceServicePortType. DebuggerStepThrough makes the debugger step
    ''' over these pass-through methods instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class AWSECommerceServicePortTypeClient
        Inherits System.ServiceModel.ClientBase(Of AWSECommerceServicePortType)
        Implements AWSECommerceServicePortType
        
        ''' <summary>
        ''' The base class looks for this contract's endpoint in the application configuration. It
        ''' fails if it cannot settle on exactly one entry.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Uses the configuration endpoint element with this name for both the binding and the
        ''' address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named configuration's binding but replaces its address with this string, which
        ''' is turned into an EndpointAddress and so must be a valid absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but takes a ready EndpointAddress, so any identity or
        ''' headers set on it go along unchanged.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the endpoint entirely from the objects passed in, with no lookup in the
        ''' configuration file.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This is the layer that actually sends the message. EditorBrowsable Advanced hides it
        ''' from default IntelliSense lists so callers see the simpler overload first. Code that
        ''' already holds a HelpRequest1 can call it directly and skip the wrapping step.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_Help(ByVal request As HelpRequest1) As HelpResponse1
            ' Any fault or transport exception raised by the channel reaches the caller unchanged,
            ' because nothing in this class catches it. Once the shared channel is faulted, later
            ' calls on this client instance fail as well.
            Return MyBase.Channel.Help(request)
        End Function
        
        ''' <summary>
        ''' This method is private and bound to the interface member only by Implements, so it can
        ''' be reached only through an AWSECommerceServicePortType reference. It forwards to the
        ''' public advanced method so both entry points share one send path.
        ''' </summary>
        Private Function AWSECommerceServicePortType_Help(ByVal request As HelpRequest1) As HelpResponse1 Implements AWSECommerceServicePortType.Help
            Return Me.Amazon_ECS_AWSECommerceServicePortType_Help(request)
        End Function
        
        ''' <summary>
        ''' Traced call: Help(h) builds a HelpRequest1 with Help = h, then goes interface Help →
        ''' AWSECommerceServicePortType_Help → Amazon_ECS_AWSECommerceServicePortType_Help →
        ''' Channel.Help. It returns the HelpResponse carried inside the HelpResponse1.
        ''' </summary>
        Public Function Help(ByVal Help1 As Help) As HelpResponse
            Dim inValue As HelpRequest1 = New HelpRequest1
            inValue.Help = Help1
            ' The cast is what routes the call to the private interface implementation. Without
            ' it, the only public Help accepts a bare Help object, and the HelpRequest1 wrapper
            ' would not match.
            Dim retVal As HelpResponse1 = CType(Me,AWSECommerceServicePortType).Help(inValue)
            ' Whatever the response body property holds is returned as it stands, Nothing
            ' included, because no check is made here.
            Return retVal.HelpResponse
        End Function
        
        ''' <summary>
        ''' The ItemSearch send layer: it passes the wrapper straight to the channel with no change.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_ItemSearch(ByVal request As ItemSearchRequest1) As ItemSearchResponse1
            Return MyBase.Channel.ItemSearch(request)
        End Function
        
        Private Function AWSECommerceServicePortType_ItemSearch(ByVal request As ItemSearchRequest1) As ItemSearchResponse1 Implements AWSECommerceServicePortType.ItemSearch
            Return Me.Amazon_ECS_AWSECommerceServicePortType_ItemSearch(request)
        End Function
        
        ''' <summary>
        ''' ItemSearch follows the same wrap, interface call and unwrap path as Help. A new
        ''' ItemSearchRequest1 is made on each call, so no wrapper is shared between calls.
        ''' </summary>
        Public Function ItemSearch(ByVal ItemSearch1 As ItemSearch) As ItemSearchResponse
            Dim inValue As ItemSearchRequest1 = New ItemSearchRequest1
            inValue.ItemSearch = ItemSearch1
            Dim retVal As ItemSearchResponse1 = CType(Me,AWSECommerceServicePortType).ItemSearch(inValue)
            Return retVal.ItemSearchResponse
        End Function
        
        ''' <summary>
        ''' The ItemLookup send layer, reached from the public overload below through the private
        ''' Implements method.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_ItemLookup(ByVal request As ItemLookupRequest1) As ItemLookupResponse1
            Return MyBase.Channel.ItemLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_ItemLookup(ByVal request As ItemLookupRequest1) As ItemLookupResponse1 Implements AWSECommerceServicePortType.ItemLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_ItemLookup(request)
        End Function
        
        ''' <summary>
        ''' Puts the caller's object into ItemLookupRequest1.ItemLookup and returns
        ''' ItemLookupResponse1.ItemLookupResponse. Nothing else in the request is set here.
        ''' </summary>
        Public Function ItemLookup(ByVal ItemLookup1 As ItemLookup) As ItemLookupResponse
            Dim inValue As ItemLookupRequest1 = New ItemLookupRequest1
            inValue.ItemLookup = ItemLookup1
            Dim retVal As ItemLookupResponse1 = CType(Me,AWSECommerceServicePortType).ItemLookup(inValue)
            Return retVal.ItemLookupResponse
        End Function
        
        ''' <summary>
        ''' The BrowseNodeLookup send layer. Direct callers must build the BrowseNodeLookupRequest1
        ''' themselves.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_BrowseNodeLookup(ByVal request As BrowseNodeLookupRequest1) As BrowseNodeLookupResponse1
            Return MyBase.Channel.BrowseNodeLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_BrowseNodeLookup(ByVal request As BrowseNodeLookupRequest1) As BrowseNodeLookupResponse1 Implements AWSECommerceServicePortType.BrowseNodeLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_BrowseNodeLookup(request)
        End Function
        
        ''' <summary>
        ''' Wraps the body in BrowseNodeLookupRequest1, calls through the interface, and returns
        ''' only the BrowseNodeLookupResponse part of the reply message.
        ''' </summary>
        Public Function BrowseNodeLookup(ByVal BrowseNodeLookup1 As BrowseNodeLookup) As BrowseNodeLookupResponse
            Dim inValue As BrowseNodeLookupRequest1 = New BrowseNodeLookupRequest1
            inValue.BrowseNodeLookup = BrowseNodeLookup1
            Dim retVal As BrowseNodeLookupResponse1 = CType(Me,AWSECommerceServicePortType).BrowseNodeLookup(inValue)
            Return retVal.BrowseNodeLookupResponse
        End Function
        
        ''' <summary>
        ''' The ListSearch send layer on the shared channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_ListSearch(ByVal request As ListSearchRequest1) As ListSearchResponse1
            Return MyBase.Channel.ListSearch(request)
        End Function
        
        Private Function AWSECommerceServicePortType_ListSearch(ByVal request As ListSearchRequest1) As ListSearchResponse1 Implements AWSECommerceServicePortType.ListSearch
            Return Me.Amazon_ECS_AWSECommerceServicePortType_ListSearch(request)
        End Function
        
        ''' <summary>
        ''' Same three-step path. The argument is stored in ListSearchRequest1.ListSearch, and the
        ''' reply is unwrapped from ListSearchResponse1.ListSearchResponse.
        ''' </summary>
        Public Function ListSearch(ByVal ListSearch1 As ListSearch) As ListSearchResponse
            Dim inValue As ListSearchRequest1 = New ListSearchRequest1
            inValue.ListSearch = ListSearch1
            Dim retVal As ListSearchResponse1 = CType(Me,AWSECommerceServicePortType).ListSearch(inValue)
            Return retVal.ListSearchResponse
        End Function
        
        ''' <summary>
        ''' The ListLookup send layer. It is hidden from default IntelliSense like the other
        ''' advanced methods.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_ListLookup(ByVal request As ListLookupRequest1) As ListLookupResponse1
            Return MyBase.Channel.ListLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_ListLookup(ByVal request As ListLookupRequest1) As ListLookupResponse1 Implements AWSECommerceServicePortType.ListLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_ListLookup(request)
        End Function
        
        ''' <summary>
        ''' The ListLookup body goes in and the ListLookupResponse comes out. The interface cast
        ''' decides which overload runs.
        ''' </summary>
        Public Function ListLookup(ByVal ListLookup1 As ListLookup) As ListLookupResponse
            Dim inValue As ListLookupRequest1 = New ListLookupRequest1
            inValue.ListLookup = ListLookup1
            Dim retVal As ListLookupResponse1 = CType(Me,AWSECommerceServicePortType).ListLookup(inValue)
            Return retVal.ListLookupResponse
        End Function
        
        ''' <summary>
        ''' The CustomerContentSearch send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CustomerContentSearch(ByVal request As CustomerContentSearchRequest1) As CustomerContentSearchResponse1
            Return MyBase.Channel.CustomerContentSearch(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CustomerContentSearch(ByVal request As CustomerContentSearchRequest1) As CustomerContentSearchResponse1 Implements AWSECommerceServicePortType.CustomerContentSearch
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CustomerContentSearch(request)
        End Function
        
        ''' <summary>
        ''' Wraps CustomerContentSearch, sends it through the interface chain, and returns the
        ''' CustomerContentSearchResponse body.
        ''' </summary>
        Public Function CustomerContentSearch(ByVal CustomerContentSearch1 As CustomerContentSearch) As CustomerContentSearchResponse
            Dim inValue As CustomerContentSearchRequest1 = New CustomerContentSearchRequest1
            inValue.CustomerContentSearch = CustomerContentSearch1
            Dim retVal As CustomerContentSearchResponse1 = CType(Me,AWSECommerceServicePortType).CustomerContentSearch(inValue)
            Return retVal.CustomerContentSearchResponse
        End Function
        
        ''' <summary>
        ''' The CustomerContentLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CustomerContentLookup(ByVal request As CustomerContentLookupRequest1) As CustomerContentLookupResponse1
            Return MyBase.Channel.CustomerContentLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CustomerContentLookup(ByVal request As CustomerContentLookupRequest1) As CustomerContentLookupResponse1 Implements AWSECommerceServicePortType.CustomerContentLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CustomerContentLookup(request)
        End Function
        
        ''' <summary>
        ''' Same wrap and unwrap as the other operations, for CustomerContentLookup. Exceptions from
        ''' the channel pass straight through.
        ''' </summary>
        Public Function CustomerContentLookup(ByVal CustomerContentLookup1 As CustomerContentLookup) As CustomerContentLookupResponse
            Dim inValue As CustomerContentLookupRequest1 = New CustomerContentLookupRequest1
            inValue.CustomerContentLookup = CustomerContentLookup1
            Dim retVal As CustomerContentLookupResponse1 = CType(Me,AWSECommerceServicePortType).CustomerContentLookup(inValue)
            Return retVal.CustomerContentLookupResponse
        End Function
        
        ''' <summary>
        ''' The SimilarityLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_SimilarityLookup(ByVal request As SimilarityLookupRequest1) As SimilarityLookupResponse1
            Return MyBase.Channel.SimilarityLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_SimilarityLookup(ByVal request As SimilarityLookupRequest1) As SimilarityLookupResponse1 Implements AWSECommerceServicePortType.SimilarityLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_SimilarityLookup(request)
        End Function
        
        ''' <summary>
        ''' Sets SimilarityLookupRequest1.SimilarityLookup, calls through the interface, and returns
        ''' the SimilarityLookupResponse property.
        ''' </summary>
        Public Function SimilarityLookup(ByVal SimilarityLookup1 As SimilarityLookup) As SimilarityLookupResponse
            Dim inValue As SimilarityLookupRequest1 = New SimilarityLookupRequest1
            inValue.SimilarityLookup = SimilarityLookup1
            Dim retVal As SimilarityLookupResponse1 = CType(Me,AWSECommerceServicePortType).SimilarityLookup(inValue)
            Return retVal.SimilarityLookupResponse
        End Function
        
        ''' <summary>
        ''' The SellerLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_SellerLookup(ByVal request As SellerLookupRequest1) As SellerLookupResponse1
            Return MyBase.Channel.SellerLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_SellerLookup(ByVal request As SellerLookupRequest1) As SellerLookupResponse1 Implements AWSECommerceServicePortType.SellerLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_SellerLookup(request)
        End Function
        
        ''' <summary>
        ''' Puts SellerLookup into its request wrapper and unwraps SellerLookupResponse from the
        ''' reply.
        ''' </summary>
        Public Function SellerLookup(ByVal SellerLookup1 As SellerLookup) As SellerLookupResponse
            Dim inValue As SellerLookupRequest1 = New SellerLookupRequest1
            inValue.SellerLookup = SellerLookup1
            Dim retVal As SellerLookupResponse1 = CType(Me,AWSECommerceServicePortType).SellerLookup(inValue)
            Return retVal.SellerLookupResponse
        End Function
        
        ''' <summary>
        ''' The CartGet send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CartGet(ByVal request As CartGetRequest1) As CartGetResponse1
            Return MyBase.Channel.CartGet(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CartGet(ByVal request As CartGetRequest1) As CartGetResponse1 Implements AWSECommerceServicePortType.CartGet
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CartGet(request)
        End Function
        
        ''' <summary>
        ''' The client keeps no cart state of its own and has no fields. Anything that identifies a
        ''' cart has to travel inside the CartGet object passed in.
        ''' </summary>
        Public Function CartGet(ByVal CartGet1 As CartGet) As CartGetResponse
            Dim inValue As CartGetRequest1 = New CartGetRequest1
            inValue.CartGet = CartGet1
            Dim retVal As CartGetResponse1 = CType(Me,AWSECommerceServicePortType).CartGet(inValue)
            Return retVal.CartGetResponse
        End Function
        
        ''' <summary>
        ''' The CartAdd send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CartAdd(ByVal request As CartAddRequest1) As CartAddResponse1
            Return MyBase.Channel.CartAdd(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CartAdd(ByVal request As CartAddRequest1) As CartAddResponse1 Implements AWSECommerceServicePortType.CartAdd
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CartAdd(request)
        End Function
        
        ''' <summary>
        ''' Like the other cart calls, each call stands alone. The CartAdd body is wrapped, sent,
        ''' and its CartAddResponse returned.
        ''' </summary>
        Public Function CartAdd(ByVal CartAdd1 As CartAdd) As CartAddResponse
            Dim inValue As CartAddRequest1 = New CartAddRequest1
            inValue.CartAdd = CartAdd1
            Dim retVal As CartAddResponse1 = CType(Me,AWSECommerceServicePortType).CartAdd(inValue)
            Return retVal.CartAddResponse
        End Function
        
        ''' <summary>
        ''' The CartCreate send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CartCreate(ByVal request As CartCreateRequest1) As CartCreateResponse1
            Return MyBase.Channel.CartCreate(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CartCreate(ByVal request As CartCreateRequest1) As CartCreateResponse1 Implements AWSECommerceServicePortType.CartCreate
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CartCreate(request)
        End Function
        
        ''' <summary>
        ''' Wraps CartCreate and returns CartCreateResponse. Any value the reply carries for later
        ''' cart calls must be kept by the caller, because it is not stored here.
        ''' </summary>
        Public Function CartCreate(ByVal CartCreate1 As CartCreate) As CartCreateResponse
            Dim inValue As CartCreateRequest1 = New CartCreateRequest1
            inValue.CartCreate = CartCreate1
            Dim retVal As CartCreateResponse1 = CType(Me,AWSECommerceServicePortType).CartCreate(inValue)
            Return retVal.CartCreateResponse
        End Function
        
        ''' <summary>
        ''' The CartModify send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CartModify(ByVal request As CartModifyRequest1) As CartModifyResponse1
            Return MyBase.Channel.CartModify(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CartModify(ByVal request As CartModifyRequest1) As CartModifyResponse1 Implements AWSECommerceServicePortType.CartModify
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CartModify(request)
        End Function
        
        ''' <summary>
        ''' Same path for CartModify: fresh CartModifyRequest1, interface call, then the
        ''' CartModifyResponse body.
        ''' </summary>
        Public Function CartModify(ByVal CartModify1 As CartModify) As CartModifyResponse
            Dim inValue As CartModifyRequest1 = New CartModifyRequest1
            inValue.CartModify = CartModify1
            Dim retVal As CartModifyResponse1 = CType(Me,AWSECommerceServicePortType).CartModify(inValue)
            Return retVal.CartModifyResponse
        End Function
        
        ''' <summary>
        ''' The CartClear send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_CartClear(ByVal request As CartClearRequest1) As CartClearResponse1
            Return MyBase.Channel.CartClear(request)
        End Function
        
        Private Function AWSECommerceServicePortType_CartClear(ByVal request As CartClearRequest1) As CartClearResponse1 Implements AWSECommerceServicePortType.CartClear
            Return Me.Amazon_ECS_AWSECommerceServicePortType_CartClear(request)
        End Function
        
        ''' <summary>
        ''' Wraps CartClear and returns CartClearResponse. The client itself is left unchanged.
        ''' </summary>
        Public Function CartClear(ByVal CartClear1 As CartClear) As CartClearResponse
            Dim inValue As CartClearRequest1 = New CartClearRequest1
            inValue.CartClear = CartClear1
            Dim retVal As CartClearResponse1 = CType(Me,AWSECommerceServicePortType).CartClear(inValue)
            Return retVal.CartClearResponse
        End Function
        
        ''' <summary>
        ''' The TransactionLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_TransactionLookup(ByVal request As TransactionLookupRequest1) As TransactionLookupResponse1
            Return MyBase.Channel.TransactionLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_TransactionLookup(ByVal request As TransactionLookupRequest1) As TransactionLookupResponse1 Implements AWSECommerceServicePortType.TransactionLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_TransactionLookup(request)
        End Function
        
        ''' <summary>
        ''' Sets TransactionLookupRequest1.TransactionLookup and returns
        ''' TransactionLookupResponse1.TransactionLookupResponse.
        ''' </summary>
        Public Function TransactionLookup(ByVal TransactionLookup1 As TransactionLookup) As TransactionLookupResponse
            Dim inValue As TransactionLookupRequest1 = New TransactionLookupRequest1
            inValue.TransactionLookup = TransactionLookup1
            Dim retVal As TransactionLookupResponse1 = CType(Me,AWSECommerceServicePortType).TransactionLookup(inValue)
            Return retVal.TransactionLookupResponse
        End Function
        
        ''' <summary>
        ''' The SellerListingSearch send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_SellerListingSearch(ByVal request As SellerListingSearchRequest1) As SellerListingSearchResponse1
            Return MyBase.Channel.SellerListingSearch(request)
        End Function
        
        Private Function AWSECommerceServicePortType_SellerListingSearch(ByVal request As SellerListingSearchRequest1) As SellerListingSearchResponse1 Implements AWSECommerceServicePortType.SellerListingSearch
            Return Me.Amazon_ECS_AWSECommerceServicePortType_SellerListingSearch(request)
        End Function
        
        ''' <summary>
        ''' Same wrap, interface call and unwrap for SellerListingSearch.
        ''' </summary>
        Public Function SellerListingSearch(ByVal SellerListingSearch1 As SellerListingSearch) As SellerListingSearchResponse
            Dim inValue As SellerListingSearchRequest1 = New SellerListingSearchRequest1
            inValue.SellerListingSearch = SellerListingSearch1
            Dim retVal As SellerListingSearchResponse1 = CType(Me,AWSECommerceServicePortType).SellerListingSearch(inValue)
            Return retVal.SellerListingSearchResponse
        End Function
        
        ''' <summary>
        ''' The SellerListingLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_SellerListingLookup(ByVal request As SellerListingLookupRequest1) As SellerListingLookupResponse1
            Return MyBase.Channel.SellerListingLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_SellerListingLookup(ByVal request As SellerListingLookupRequest1) As SellerListingLookupResponse1 Implements AWSECommerceServicePortType.SellerListingLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_SellerListingLookup(request)
        End Function
        
        ''' <summary>
        ''' Wraps SellerListingLookup and returns the SellerListingLookupResponse body.
        ''' </summary>
        Public Function SellerListingLookup(ByVal SellerListingLookup1 As SellerListingLookup) As SellerListingLookupResponse
            Dim inValue As SellerListingLookupRequest1 = New SellerListingLookupRequest1
            inValue.SellerListingLookup = SellerListingLookup1
            Dim retVal As SellerListingLookupResponse1 = CType(Me,AWSECommerceServicePortType).SellerListingLookup(inValue)
            Return retVal.SellerListingLookupResponse
        End Function
        
        ''' <summary>
        ''' The TagLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_TagLookup(ByVal request As TagLookupRequest1) As TagLookupResponse1
            Return MyBase.Channel.TagLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_TagLookup(ByVal request As TagLookupRequest1) As TagLookupResponse1 Implements AWSECommerceServicePortType.TagLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_TagLookup(request)
        End Function
        
        ''' <summary>
        ''' Puts TagLookup into its wrapper and returns TagLookupResponse from the reply.
        ''' </summary>
        Public Function TagLookup(ByVal TagLookup1 As TagLookup) As TagLookupResponse
            Dim inValue As TagLookupRequest1 = New TagLookupRequest1
            inValue.TagLookup = TagLookup1
            Dim retVal As TagLookupResponse1 = CType(Me,AWSECommerceServicePortType).TagLookup(inValue)
            Return retVal.TagLookupResponse
        End Function
        
        ''' <summary>
        ''' The VehicleSearch send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_VehicleSearch(ByVal request As VehicleSearchRequest1) As VehicleSearchResponse1
            Return MyBase.Channel.VehicleSearch(request)
        End Function
        
        Private Function AWSECommerceServicePortType_VehicleSearch(ByVal request As VehicleSearchRequest1) As VehicleSearchResponse1 Implements AWSECommerceServicePortType.VehicleSearch
            Return Me.Amazon_ECS_AWSECommerceServicePortType_VehicleSearch(request)
        End Function
        
        ''' <summary>
        ''' Same path for VehicleSearch: fresh wrapper, interface call, VehicleSearchResponse
        ''' returned.
        ''' </summary>
        Public Function VehicleSearch(ByVal VehicleSearch1 As VehicleSearch) As VehicleSearchResponse
            Dim inValue As VehicleSearchRequest1 = New VehicleSearchRequest1
            inValue.VehicleSearch = VehicleSearch1
            Dim retVal As VehicleSearchResponse1 = CType(Me,AWSECommerceServicePortType).VehicleSearch(inValue)
            Return retVal.VehicleSearchResponse
        End Function
        
        ''' <summary>
        ''' The VehiclePartSearch send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_VehiclePartSearch(ByVal request As VehiclePartSearchRequest1) As VehiclePartSearchResponse1
            Return MyBase.Channel.VehiclePartSearch(request)
        End Function
        
        Private Function AWSECommerceServicePortType_VehiclePartSearch(ByVal request As VehiclePartSearchRequest1) As VehiclePartSearchResponse1 Implements AWSECommerceServicePortType.VehiclePartSearch
            Return Me.Amazon_ECS_AWSECommerceServicePortType_VehiclePartSearch(request)
        End Function
        
        ''' <summary>
        ''' Wraps VehiclePartSearch and unwraps VehiclePartSearchResponse.
        ''' </summary>
        Public Function VehiclePartSearch(ByVal VehiclePartSearch1 As VehiclePartSearch) As VehiclePartSearchResponse
            Dim inValue As VehiclePartSearchRequest1 = New VehiclePartSearchRequest1
            inValue.VehiclePartSearch = VehiclePartSearch1
            Dim retVal As VehiclePartSearchResponse1 = CType(Me,AWSECommerceServicePortType).VehiclePartSearch(inValue)
            Return retVal.VehiclePartSearchResponse
        End Function
        
        ''' <summary>
        ''' The VehiclePartLookup send layer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_VehiclePartLookup(ByVal request As VehiclePartLookupRequest1) As VehiclePartLookupResponse1
            Return MyBase.Channel.VehiclePartLookup(request)
        End Function
        
        Private Function AWSECommerceServicePortType_VehiclePartLookup(ByVal request As VehiclePartLookupRequest1) As VehiclePartLookupResponse1 Implements AWSECommerceServicePortType.VehiclePartLookup
            Return Me.Amazon_ECS_AWSECommerceServicePortType_VehiclePartLookup(request)
        End Function
        
        ''' <summary>
        ''' Same three-step path for VehiclePartLookup.
        ''' </summary>
        Public Function VehiclePartLookup(ByVal VehiclePartLookup1 As VehiclePartLookup) As VehiclePartLookupResponse
            Dim inValue As VehiclePartLookupRequest1 = New VehiclePartLookupRequest1
            inValue.VehiclePartLookup = VehiclePartLookup1
            Dim retVal As VehiclePartLookupResponse1 = CType(Me,AWSECommerceServicePortType).VehiclePartLookup(inValue)
            Return retVal.VehiclePartLookupResponse
        End Function
        
        ''' <summary>
        ''' Unlike every other operation, the request wrapper here is MultiOperationRequest with no
        ''' numeric suffix, while the response is still MultiOperationResponse1. Renames based on
        ''' the usual pattern would break here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Amazon_ECS_AWSECommerceServicePortType_MultiOperation(ByVal request As MultiOperationRequest) As MultiOperationResponse1
            Return MyBase.Channel.MultiOperation(request)
        End Function
        
        Private Function AWSECommerceServicePortType_MultiOperation(ByVal request As MultiOperationRequest) As MultiOperationResponse1 Implements AWSECommerceServicePortType.MultiOperation
            Return Me.Amazon_ECS_AWSECommerceServicePortType_MultiOperation(request)
        End Function
        
        ''' <summary>
        ''' Wraps one MultiOperation body and returns MultiOperationResponse. The wrapper's type
        ''' name is the only difference from the other operations.
        ''' </summary>
        Public Function MultiOperation(ByVal MultiOperation1 As MultiOperation) As MultiOperationResponse
            Dim inValue As MultiOperationRequest = New MultiOperationRequest
            inValue.MultiOperation = MultiOperation1
            Dim retVal As MultiOperationResponse1 = CType(Me,AWSECommerceServicePortType).MultiOperation(inValue)
            Return retVal.MultiOperationResponse
        End Function
    End Class
End Namespace
