' Defines the XML-serializable data types for cart operations and the message wrappers that carry
' them. Cart describes one cart: its identifiers, HMAC strings, purchase URL, subtotal, item
' groups and recommendation lists. CartCreate and CartAdd are request bodies, and their responses
' return an OperationRequest plus an array of Cart. Each serializable class keeps values in
' private fields and raises PropertyChanged with the property name on every set. Order values fix
' the element sequence the serializer writes and expects. The unwrapped message-contract classes
' put each body directly into the service message.
Option Strict On
Option Explicit On


Namespace Amazon.ECS
    
    ''' <summary>
    ''' Holds one cart as returned inside CartCreateResponse and CartAddResponse. Serialized members
    ''' run from Request at Order 0 to OtherCategoriesSimilarProducts at Order 12. Once any member
    ''' carries an Order, XmlSerializer requires every serialized public member to carry one. A new
    ''' property therefore needs its own Order value, or building the serializer for this type
    ''' throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Cart
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing here initializes the fields, so each stays Nothing until assigned. A Nothing
        ''' reference or array is left out of the XML when serialized rather than written as an
        ''' empty element.
        ''' </summary>
        Private requestField As Request
        
        Private cartIdField As String
        
        Private hMACField As String
        
        Private uRLEncodedHMACField As String
        
        Private purchaseURLField As String
        
        Private subTotalField As Price
        
        Private cartItemsField As CartItems
        
        Private savedForLaterItemsField As SavedForLaterItems
        
        ''' <summary>
        ''' The recommendation arrays stay Nothing when their wrapper element is absent from the
        ''' XML. A wrapper with no children yields a zero-length array instead, so callers must
        ''' check for both cases.
        ''' </summary>
        Private similarProductsField() As SimilarProductsSimilarProduct
        
        Private topSellersField() As TopSellersTopSeller
        
        Private newReleasesField() As NewReleasesNewRelease
        
        Private similarViewedProductsField() As SimilarViewedProductsSimilarViewedProduct
        
        Private otherCategoriesSimilarProductsField() As OtherCategoriesSimilarProductsOtherCategoriesSimilarProduct
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Request() As Request
            Get
                Return Me.requestField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads Request
                ' back sees the new value. There is no equality check, so assigning the same
                ' reference again still raises the event.
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' CartId is taken and sent as an opaque string. No trimming, format check or null check is
        ''' applied on set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CartId() As String
            Get
                Return Me.cartIdField
            End Get
            Set
                Me.cartIdField = value
                Me.RaisePropertyChanged("CartId")
            End Set
        End Property
        
        ''' <summary>
        ''' HMAC and URLEncodedHMAC are independent fields. Nothing in this class derives one from
        ''' the other, so setting one leaves the other unchanged and they can disagree.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property HMAC() As String
            Get
                Return Me.hMACField
            End Get
            Set
                Me.hMACField = value
                Me.RaisePropertyChanged("HMAC")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property URLEncodedHMAC() As String
            Get
                Return Me.uRLEncodedHMACField
            End Get
            Set
                Me.uRLEncodedHMACField = value
                Me.RaisePropertyChanged("URLEncodedHMAC")
            End Set
        End Property
        
        ''' <summary>
        ''' PurchaseURL is kept as a plain string and is never parsed as a Uri. A malformed value
        ''' passes through unchanged until some caller uses it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PurchaseURL() As String
            Get
                Return Me.purchaseURLField
            End Get
            Set
                Me.purchaseURLField = value
                Me.RaisePropertyChanged("PurchaseURL")
            End Set
        End Property
        
        ''' <summary>
        ''' SubTotal is replaced as a whole reference. Changes made inside the Price object raise
        ''' nothing on Cart, because Price's own events are not hooked here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SubTotal() As Price
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        ''' <summary>
        ''' CartItems serializes as a nested element with its own SubTotal, separate from
        ''' Cart.SubTotal above. This class never compares or recomputes the two totals.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property CartItems() As CartItems
            Get
                Return Me.cartItemsField
            End Get
            Set
                Me.cartItemsField = value
                Me.RaisePropertyChanged("CartItems")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property SavedForLaterItems() As SavedForLaterItems
            Get
                Return Me.savedForLaterItemsField
            End Get
            Set
                Me.savedForLaterItemsField = value
                Me.RaisePropertyChanged("SavedForLaterItems")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray plus XmlArrayItem serializes the array as a SimilarProducts wrapper holding one
        ''' SimilarProduct child per entry. With IsNullable false, Nothing entries in the array are
        ''' skipped instead of being written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("SimilarProduct", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=8)>  _
        Public Property SimilarProducts() As SimilarProductsSimilarProduct()
            Get
                Return Me.similarProductsField
            End Get
            Set
                Me.similarProductsField = value
                Me.RaisePropertyChanged("SimilarProducts")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapper-and-child layout as SimilarProducts, with TopSeller as the child
        ''' element name, at position 9 in the sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("TopSeller", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=9)>  _
        Public Property TopSellers() As TopSellersTopSeller()
            Get
                Return Me.topSellersField
            End Get
            Set
                Me.topSellersField = value
                Me.RaisePropertyChanged("TopSellers")
            End Set
        End Property
        
        ''' <summary>
        ''' The attributes are listed in a different order from the neighbouring properties. That
        ''' has no effect, because only the Order value fixes this array's position, 10.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=10),  _
         System.Xml.Serialization.XmlArrayItemAttribute("NewRelease", IsNullable:=false)>  _
        Public Property NewReleases() As NewReleasesNewRelease()
            Get
                Return Me.newReleasesField
            End Get
            Set
                Me.newReleasesField = value
                Me.RaisePropertyChanged("NewReleases")
            End Set
        End Property
        
        ''' <summary>
        ''' Same wrapper layout; the SimilarViewedProduct children each become a
        ''' SimilarViewedProductsSimilarViewedProduct holding an ASIN and a Title.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=11),  _
         System.Xml.Serialization.XmlArrayItemAttribute("SimilarViewedProduct", IsNullable:=false)>  _
        Public Property SimilarViewedProducts() As SimilarViewedProductsSimilarViewedProduct()
            Get
                Return Me.similarViewedProductsField
            End Get
            Set
                Me.similarViewedProductsField = value
                Me.RaisePropertyChanged("SimilarViewedProducts")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of Cart at Order 12. Any new element placed after it needs Order 13 or
        ''' higher to keep the sequence unique.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("OtherCategoriesSimilarProduct", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=12)>  _
        Public Property OtherCategoriesSimilarProducts() As OtherCategoriesSimilarProductsOtherCategoriesSimilarProduct()
            Get
                Return Me.otherCategoriesSimilarProductsField
            End Get
            Set
                Me.otherCategoriesSimilarProductsField = value
                Me.RaisePropertyChanged("OtherCategoriesSimilarProducts")
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attach through INotifyPropertyChanged. The event carries only the property
        ''' name, never the old or new value, so a handler must read the property again.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can raise the same notification. Callers must pass the
        ''' exact property name, because bindings match on that string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB's RaiseEvent does nothing when no handler is attached, so setters need no null
            ' check on the event before calling this.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups the active cart lines with their own subtotal. SubTotal is written first and the
    ''' repeated CartItem elements follow, as their Order values 0 and 1 require.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartItems
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private subTotalField As Price
        
        Private cartItemField() As CartItem
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SubTotal() As Price
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array writes no wrapper element, only repeated CartItem siblings
        ''' directly after SubTotal. For example, three CartItem elements deserialize into an array
        ''' of length 3, and none at all leaves the property Nothing rather than empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CartItem", Order:=1)>  _
        Public Property CartItem() As CartItem()
            Get
                Return Me.cartItemField
            End Get
            Set
                Me.cartItemField = value
                Me.RaisePropertyChanged("CartItem")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same shape as CartItems but names each entry SavedForLaterItem. Reusing the CartItem
    ''' type lets one item class parse both lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SavedForLaterItems
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private subTotalField As Price
        
        Private savedForLaterItemField() As CartItem
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SubTotal() As Price
            Get
                Return Me.subTotalField
            End Get
            Set
                Me.subTotalField = value
                Me.RaisePropertyChanged("SubTotal")
            End Set
        End Property
        
        ''' <summary>
        ''' The element name SavedForLaterItem differs from the type name CartItem. Renaming the
        ''' attribute argument would stop existing XML from being read into this array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SavedForLaterItem", Order:=1)>  _
        Public Property SavedForLaterItem() As CartItem()
            Get
                Return Me.savedForLaterItemField
            End Get
            Set
                Me.savedForLaterItemField = value
                Me.RaisePropertyChanged("SavedForLaterItem")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One entry of Cart.SimilarViewedProducts: an ASIN string and a Title string, in that element
    ''' order. Both are stored as given, without validation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SimilarViewedProductsSimilarViewedProduct
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private aSINField As String
        
        Private titleField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ASIN() As String
            Get
                Return Me.aSINField
            End Get
            Set
                Me.aSINField = value
                Me.RaisePropertyChanged("ASIN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Matches SimilarViewedProductsSimilarViewedProduct field for field, yet it is a distinct
    ''' type. Values of one cannot be assigned where the other is expected, even though their XML
    ''' looks alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class OtherCategoriesSimilarProductsOtherCategoriesSimilarProduct
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private aSINField As String
        
        Private titleField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ASIN() As String
            Get
                Return Me.aSINField
            End Get
            Set
                Me.aSINField = value
                Me.RaisePropertyChanged("ASIN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the cart-get request. IsWrapped false makes the CartGet object the
    ''' body's top-level element, with no extra element named after the operation around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartGetRequest1
        
        ''' <summary>
        ''' A public field rather than a property. MessageBodyMember still serializes it, and the
        ''' Namespace argument places the body element in the service's XML namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartGet As CartGet
        
        ''' <summary>
        ''' Parameterless constructor for the framework, which creates the contract first and then
        ''' fills CartGet when reading a message.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor; it stores the given CartGet as is, including Nothing.
        ''' </summary>
        Public Sub New(ByVal CartGet As CartGet)
            MyBase.New
            Me.CartGet = CartGet
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract whose body is the single CartGetResponse element, read into the
    ''' public field below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartGetResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartGetResponse As CartGetResponse
        
        ''' <summary>
        ''' Needed by the framework to instantiate the contract before assigning CartGetResponse
        ''' from an incoming message.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CartGetResponse As CartGetResponse)
            MyBase.New
            Me.CartGetResponse = CartGetResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request body for adding to a cart. Six string settings come first, then a single Shared
    ''' CartAddRequest, then any number of Request entries, in Order 0 to 7.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartAdd
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        ''' <summary>
        ''' AWSAccessKeyId and the other settings are plain strings copied into the XML verbatim.
        ''' Nothing here supplies defaults or checks them.
        ''' </summary>
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        ''' <summary>
        ''' Validate and XMLEscaping are typed as strings, not Boolean. Whatever text is assigned is
        ''' sent as is, with no conversion.
        ''' </summary>
        Private validateField As String
        
        Private xMLEscapingField As String
        
        Private sharedField As CartAddRequest
        
        Private requestField() As CartAddRequest
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                Return Me.marketplaceDomainField
            End Get
            Set
                Me.marketplaceDomainField = value
                Me.RaisePropertyChanged("MarketplaceDomain")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AWSAccessKeyId() As String
            Get
                Return Me.aWSAccessKeyIdField
            End Get
            Set
                Me.aWSAccessKeyIdField = value
                Me.RaisePropertyChanged("AWSAccessKeyId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property SubscriptionId() As String
            Get
                Return Me.subscriptionIdField
            End Get
            Set
                Me.subscriptionIdField = value
                Me.RaisePropertyChanged("SubscriptionId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AssociateTag() As String
            Get
                Return Me.associateTagField
            End Get
            Set
                Me.associateTagField = value
                Me.RaisePropertyChanged("AssociateTag")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Validate() As String
            Get
                Return Me.validateField
            End Get
            Set
                Me.validateField = value
                Me.RaisePropertyChanged("Validate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property XMLEscaping() As String
            Get
                Return Me.xMLEscapingField
            End Get
            Set
                Me.xMLEscapingField = value
                Me.RaisePropertyChanged("XMLEscaping")
            End Set
        End Property
        
        ''' <summary>
        ''' The brackets escape the VB keyword Shared. The notification still passes "Shared"
        ''' without brackets, matching the name bindings see.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As CartAddRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Request entries serialize as repeated Request elements with no wrapper, after Shared.
        ''' Shared and Request use the same CartAddRequest type, and this class does not merge or
        ''' compare them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CartAddRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response body for an add: an OperationRequest element followed by zero or more Cart
    ''' elements. It has the same layout as CartCreateResponse, but the two are separate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartAddResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        Private cartField() As Cart
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OperationRequest() As OperationRequest
            Get
                Return Me.operationRequestField
            End Get
            Set
                Me.operationRequestField = value
                Me.RaisePropertyChanged("OperationRequest")
            End Set
        End Property
        
        ''' <summary>
        ''' Cart is an array because several Cart elements may follow OperationRequest. When none
        ''' arrive it stays Nothing, so callers must check before indexing element 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cart", Order:=1)>  _
        Public Property Cart() As Cart()
            Get
                Return Me.cartField
            End Get
            Set
                Me.cartField = value
                Me.RaisePropertyChanged("Cart")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract that puts a CartAdd directly into the body, in the service
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartAddRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartAdd As CartAdd
        
        ''' <summary>
        ''' Parameterless constructor for the framework; CartAdd stays Nothing until assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CartAdd As CartAdd)
            MyBase.New
            Me.CartAdd = CartAdd
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped response contract whose single body member is the CartAddResponse element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartAddResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartAddResponse As CartAddResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CartAddResponse As CartAddResponse)
            MyBase.New
            Me.CartAddResponse = CartAddResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request body for creating a cart. It has the same members and Order sequence as CartAdd but
    ''' uses CartCreateRequest, and no base class is shared, so a change to one must be copied to
    ''' the other by hand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartCreate
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Shared holds one CartCreateRequest written at Order 6, ahead of the repeated Request
        ''' elements.
        ''' </summary>
        Private sharedField As CartCreateRequest
        
        Private requestField() As CartCreateRequest
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                Return Me.marketplaceDomainField
            End Get
            Set
                Me.marketplaceDomainField = value
                Me.RaisePropertyChanged("MarketplaceDomain")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AWSAccessKeyId() As String
            Get
                Return Me.aWSAccessKeyIdField
            End Get
            Set
                Me.aWSAccessKeyIdField = value
                Me.RaisePropertyChanged("AWSAccessKeyId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property SubscriptionId() As String
            Get
                Return Me.subscriptionIdField
            End Get
            Set
                Me.subscriptionIdField = value
                Me.RaisePropertyChanged("SubscriptionId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AssociateTag() As String
            Get
                Return Me.associateTagField
            End Get
            Set
                Me.associateTagField = value
                Me.RaisePropertyChanged("AssociateTag")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Validate() As String
            Get
                Return Me.validateField
            End Get
            Set
                Me.validateField = value
                Me.RaisePropertyChanged("Validate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property XMLEscaping() As String
            Get
                Return Me.xMLEscapingField
            End Get
            Set
                Me.xMLEscapingField = value
                Me.RaisePropertyChanged("XMLEscaping")
            End Set
        End Property
        
        ''' <summary>
        ''' Bracketed for the same keyword reason as CartAdd.Shared; the raised name is "Shared".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As CartCreateRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as repeated Request siblings with no wrapper. A Nothing array writes no
        ''' Request elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CartCreateRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response body for a create: an OperationRequest element followed by zero or more Cart
    ''' elements, read into the array below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartCreateResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        Private cartField() As Cart
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OperationRequest() As OperationRequest
            Get
                Return Me.operationRequestField
            End Get
            Set
                Me.operationRequestField = value
                Me.RaisePropertyChanged("OperationRequest")
            End Set
        End Property
        
        ''' <summary>
        ''' Cart stays Nothing when no Cart element is present, so callers must test it before
        ''' reading the first cart.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Cart", Order:=1)>  _
        Public Property Cart() As Cart()
            Get
                Return Me.cartField
            End Get
            Set
                Me.cartField = value
                Me.RaisePropertyChanged("Cart")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract carrying a CartCreate as the body's top-level element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartCreateRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartCreate As CartCreate
        
        ''' <summary>
        ''' Parameterless constructor for the framework when it builds the contract from a message.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CartCreate As CartCreate)
            MyBase.New
            Me.CartCreate = CartCreate
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped response contract whose body is the single CartCreateResponse element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartCreateResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartCreateResponse As CartCreateResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given response object without copying it or checking it for Nothing.
        ''' </summary>
        Public Sub New(ByVal CartCreateResponse As CartCreateResponse)
            MyBase.New
            Me.CartCreateResponse = CartCreateResponse
        End Sub
    End Class
    
End Namespace
