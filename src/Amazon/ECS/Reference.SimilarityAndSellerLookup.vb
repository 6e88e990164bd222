' Declares the XML-serialized request and response bodies for the customer-content, similarity,
' seller and cart-get operations of the AWSECommerceService SOAP interface, together with WCF
' message-contract wrappers that carry each body as a SOAP message. A caller fills an operation
' object (CustomerContentLookup, SimilarityLookup, SellerLookup or CartGet) with account strings,
' an optional Shared request and an array of Request items, then places it in the matching
' Request1 wrapper for sending. A reply is read from a Response1 wrapper whose single field holds
' the Response object, which in turn holds the echoed OperationRequest and an array of results.
' Every data class keeps its values in private fields behind properties that raise PropertyChanged
' after each assignment, and fixes its XML element sequence with Order numbers.
Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace Amazon.ECS
    
    ''' <summary>
    ''' Message contract for the reply of a customer-content search. Because IsWrapped is false, no
    ''' extra wrapper element is put around the body, so the single body member below becomes the
    ''' direct child of the SOAP Body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CustomerContentSearchResponse1
        
        ''' <summary>
        ''' With no Name given, the body element takes this field's name, so the wire element is
        ''' CustomerContentSearchResponse in the 2010-09-01 namespace; renaming the field changes
        ''' the XML the service sends or expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CustomerContentSearchResponse As CustomerContentSearchResponse
        
        ''' <summary>
        ''' Leaves the body member Nothing so the instance can be created empty and filled in
        ''' afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Only stores the reference it is given; no copy is made and no check is done, so passing
        ''' Nothing yields an empty body.
        ''' </summary>
        Public Sub New(ByVal CustomerContentSearchResponse As CustomerContentSearchResponse)
            MyBase.New
            Me.CustomerContentSearchResponse = CustomerContentSearchResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a CustomerContentLookup call. Six plain strings describe the account and
    ''' marketplace, Shared holds parameters common to every request, and Request holds up to
    ''' several individual requests, so one call can batch more than one lookup. AnonymousType means
    ''' the serializer treats this as the anonymous complex type of the element rather than as a
    ''' named schema type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerContentLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields hold values only; all change notification happens in the property
        ''' setters, so assigning a field directly from inside the class skips PropertyChanged.
        ''' </summary>
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' A single request object whose settings are meant to apply to every item in requestField;
        ''' it is serialized as one Shared element.
        ''' </summary>
        Private sharedField As CustomerContentLookupRequest
        
        ''' <summary>
        ''' Array of requests serialized as repeated sibling Request elements; when it is Nothing or
        ''' has no elements, no Request element is written.
        ''' </summary>
        Private requestField() As CustomerContentLookupRequest
        
        ''' <summary>
        ''' Order values 0 through 7 fix the element order on output and the order expected on
        ''' input; XmlSerializer requires that once any member has an Order, every serialized
        ''' element member has one, so a new property here must also get a unique Order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                Return Me.marketplaceDomainField
            End Get
            Set
                ' The field is written before the event is raised, so a handler that reads the
                ' property already sees the new value.
                Me.marketplaceDomainField = value
                ' Raised on every assignment, even when the new value equals the old one, because
                ' the setter does no comparison first.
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
        ''' The brackets escape the VB keyword Shared so it can be used as a property name; the XML
        ''' element is still named Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As CustomerContentLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                ' The event passes "Shared" without brackets, matching the property name as seen
                ' by binding code; a mismatch here would leave listeners of this property
                ' unnotified.
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' The explicit name "Request" together with an array type makes XmlSerializer write one
        ''' Request element per array item with no enclosing list element; for example a two-item
        ''' array yields two consecutive Request elements after Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CustomerContentLookupRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' Standard INotifyPropertyChanged event; each property setter in this class is its only
        ''' source.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters work on instances that
        ''' nobody observes. Protected so that subclasses can signal changes to further properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a CustomerContentLookup reply: the echoed request details first, then the customer
    ''' results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerContentLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Details of the request as the service received it, serialized first as Order 0.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Each Customers element in the reply becomes one array entry; if the reply has no
        ''' Customers element this stays Nothing rather than an empty array.
        ''' </summary>
        Private customersField() As Customers
        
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
        ''' As with Request on the lookup classes, the array is mapped to repeated Customers
        ''' elements with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Customers", Order:=1)>  _
        Public Property Customers() As Customers()
            Get
                Return Me.customersField
            End Get
            Set
                Me.customersField = value
                Me.RaisePropertyChanged("Customers")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Outgoing message contract for CustomerContentLookup; its one body member is the
    ''' CustomerContentLookup object, placed directly in the SOAP Body because IsWrapped is false.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CustomerContentLookupRequest1
        
        ''' <summary>
        ''' Element name comes from the field name, giving a CustomerContentLookup element in the
        ''' 2010-09-01 namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CustomerContentLookup As CustomerContentLookup
        
        ''' <summary>
        ''' Creates the message with no body so it can be filled in later by assigning the public
        ''' field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the caller's object by reference, so later changes to that object before sending
        ''' are what goes on the wire.
        ''' </summary>
        Public Sub New(ByVal CustomerContentLookup As CustomerContentLookup)
            MyBase.New
            Me.CustomerContentLookup = CustomerContentLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Incoming message contract for the CustomerContentLookup reply; the serializer fills
    ''' CustomerContentLookupResponse from the body element of the same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CustomerContentLookupResponse1
        
        ''' <summary>
        ''' Nothing after deserialization if the body lacks a CustomerContentLookupResponse element
        ''' in this namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CustomerContentLookupResponse As CustomerContentLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing response object by reference, with no validation.
        ''' </summary>
        Public Sub New(ByVal CustomerContentLookupResponse As CustomerContentLookupResponse)
            MyBase.New
            Me.CustomerContentLookupResponse = CustomerContentLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a SimilarityLookup call, built in the same pattern as CustomerContentLookup: six
    ''' account and marketplace strings, one Shared request and an array of Request items, in that
    ''' element order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SimilarityLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Typed as SimilarityLookupRequest, so the shared settings use the same type as each
        ''' batched item.
        ''' </summary>
        Private sharedField As SimilarityLookupRequest
        
        ''' <summary>
        ''' Every element of this array is written as its own Request element; a Nothing entry
        ''' inside the array is a case the serializer handles on its own terms.
        ''' </summary>
        Private requestField() As SimilarityLookupRequest
        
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
        ''' Shared sits at Order 6, after all the string elements and before any Request elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As SimilarityLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 7 puts the batched requests last; the service reads them after the shared
        ''' defaults.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As SimilarityLookupRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each call builds a new PropertyChangedEventArgs holding only the name string it
        ''' receives; the name is not checked against real properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a SimilarityLookup reply; results come back as product Items rather than customers
    ''' or sellers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SimilarityLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The echoed request, same type and Order as on the other reply classes in this file.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' One entry per Items element in the reply, in document order.
        ''' </summary>
        Private itemsField() As Items
        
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
        ''' Mapped to repeated Items elements; an absent element leaves the property Nothing, so
        ''' readers must check for Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Items", Order:=1)>  _
        Public Property Items() As Items()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                Me.RaisePropertyChanged("Items")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Outgoing message contract carrying a SimilarityLookup body with no extra wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SimilarityLookupRequest1
        
        ''' <summary>
        ''' The field name SimilarityLookup becomes the body element name in the 2010-09-01
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SimilarityLookup As SimilarityLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given SimilarityLookup by reference; Nothing is accepted and produces a
        ''' message without a body element.
        ''' </summary>
        Public Sub New(ByVal SimilarityLookup As SimilarityLookup)
            MyBase.New
            Me.SimilarityLookup = SimilarityLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Incoming message contract whose body element SimilarityLookupResponse is deserialized into
    ''' the field below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SimilarityLookupResponse1
        
        ''' <summary>
        ''' Filled by the serializer from the body; stays Nothing when the expected element is
        ''' absent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SimilarityLookupResponse As SimilarityLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an already built SimilarityLookupResponse, for example when building a reply by
        ''' hand.
        ''' </summary>
        Public Sub New(ByVal SimilarityLookupResponse As SimilarityLookupResponse)
            MyBase.New
            Me.SimilarityLookupResponse = SimilarityLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a SellerLookup call, with the same eight elements in the same order as the other
    ''' lookup bodies, differing only in the request type used for Shared and Request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SellerLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Shared settings for every SellerLookupRequest in requestField, written once as the
        ''' Shared element.
        ''' </summary>
        Private sharedField As SellerLookupRequest
        
        ''' <summary>
        ''' Batched seller requests, each written as its own Request element.
        ''' </summary>
        Private requestField() As SellerLookupRequest
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As SellerLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning a new array raises PropertyChanged, but changing an element of the existing
        ''' array does not, because only the setter raises the event.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As SellerLookupRequest()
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
    ''' Body of a SellerLookup reply: the echoed request followed by one or more Sellers groups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SellerLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Echoed request details at Order 0.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Each Sellers element in the reply maps to one Sellers object carrying its own request,
        ''' totals and seller list.
        ''' </summary>
        Private sellersField() As Sellers
        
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
        ''' The explicit element name keeps the wire name Sellers even though the property and the
        ''' type share that name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Sellers", Order:=1)>  _
        Public Property Sellers() As Sellers()
            Get
                Return Me.sellersField
            End Get
            Set
                Me.sellersField = value
                Me.RaisePropertyChanged("Sellers")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One group of seller results: the Request it answers, the result and page totals, and the
    ''' individual Seller entries, in that element order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Sellers
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The request this group answers, serialized first as Order 0.
        ''' </summary>
        Private requestField As Request
        
        ''' <summary>
        ''' Held as text rather than a number; callers must parse it, for example "25" through
        ''' Integer.Parse gives 25, and Nothing when the element is absent.
        ''' </summary>
        Private totalResultsField As String
        
        Private totalPagesField As String
        
        Private sellerField() As Seller
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Request() As Request
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType nonNegativeInteger tells the serializer the schema type of the element while
        ''' the property stays a String, so the text is carried as it arrives and any numeric checks
        ''' are left to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property TotalResults() As String
            Get
                Return Me.totalResultsField
            End Get
            Set
                Me.totalResultsField = value
                Me.RaisePropertyChanged("TotalResults")
            End Set
        End Property
        
        ''' <summary>
        ''' Same text handling as TotalResults; a reply with TotalResults "25" and TotalPages "3"
        ''' reports three pages without this class relating the two values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=2)>  _
        Public Property TotalPages() As String
            Get
                Return Me.totalPagesField
            End Get
            Set
                Me.totalPagesField = value
                Me.RaisePropertyChanged("TotalPages")
            End Set
        End Property
        
        ''' <summary>
        ''' Each Seller element becomes one array entry, with no enclosing list element; Nothing
        ''' when the group has no sellers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Seller", Order:=3)>  _
        Public Property Seller() As Seller()
            Get
                Return Me.sellerField
            End Get
            Set
                Me.sellerField = value
                Me.RaisePropertyChanged("Seller")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Event arguments carry only the property name; listeners must read the property to get
        ''' the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Outgoing message contract for SellerLookup; the body member is written directly into the
    ''' SOAP Body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SellerLookupRequest1
        
        ''' <summary>
        ''' Body element name comes from this field, SellerLookup, in the 2010-09-01 namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SellerLookup As SellerLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the given SellerLookup by reference, with no check for Nothing.
        ''' </summary>
        Public Sub New(ByVal SellerLookup As SellerLookup)
            MyBase.New
            Me.SellerLookup = SellerLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Incoming message contract for the SellerLookup reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SellerLookupResponse1
        
        ''' <summary>
        ''' Populated from the SellerLookupResponse body element; Nothing if that element is
        ''' missing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SellerLookupResponse As SellerLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing SellerLookupResponse by reference.
        ''' </summary>
        Public Sub New(ByVal SellerLookupResponse As SellerLookupResponse)
            MyBase.New
            Me.SellerLookupResponse = SellerLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a CartGet call, built in the same pattern as the lookup bodies, with CartGetRequest
    ''' used for both the shared settings and each batched request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartGet
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' One CartGetRequest whose values apply to all items in requestField.
        ''' </summary>
        Private sharedField As CartGetRequest
        
        ''' <summary>
        ''' Batched cart requests, written as repeated Request elements after Shared.
        ''' </summary>
        Private requestField() As CartGetRequest
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As CartGetRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer replaces this array as a whole on deserialization, so PropertyChanged
        ''' fires once for the array, not once per item.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CartGetRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The same notification helper as in the other data classes; each class keeps its own
        ''' copy, so the event of one object never fires for another.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of a CartGet reply: the echoed request followed by zero or more Cart elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartGetResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Echoed request details, at Order 0 as in every reply class here.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' One entry per Cart element in the reply, in document order.
        ''' </summary>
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
        ''' Mapped to repeated Cart elements with no wrapper; when no Cart element arrives the
        ''' property remains Nothing.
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
        
        ''' <summary>
        ''' Raising the event is the last step of every setter in this class, so handlers always run
        ''' after the new value is stored.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
