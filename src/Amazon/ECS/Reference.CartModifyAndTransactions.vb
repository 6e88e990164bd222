' Defines the XML shapes for three service operations: modifying a cart, clearing a cart and
' looking up transactions. The XmlSerializer and WCF message contracts turn these shapes into XML
' and back, in the service's namespace. Each operation has a request class with six option
' strings, one Shared item and a Request array, plus a response class with the echoed
' OperationRequest and the results. Two small message-contract classes, named with a trailing 1,
' carry those objects as the SOAP body. Lookup replies nest from TransactionLookupResponse through
' Transactions and Transaction down to TransactionTotals. Every property setter stores its value
' and then raises PropertyChanged, and nothing here validates or converts values.
Namespace Amazon.ECS
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartModify
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each of the six option fields is a raw String that is never checked, trimmed or
        ''' defaulted here. A null value produces no element when serialized, while an empty string
        ''' produces an empty element. CartClear and TransactionLookup repeat the same six fields in
        ''' the same order.
        ''' </summary>
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Shared and Request use the same CartModifyRequest type. Shared is a single instance,
        ''' written as one Shared element. Request is an array, written as Request elements after
        ''' Shared because of its higher Order.
        ''' </summary>
        Private sharedField As CartModifyRequest
        
        ''' <summary>
        ''' The array maps to repeated sibling Request elements with no wrapping element around
        ''' them. A null array writes no Request element. After reading XML that has none, the field
        ''' stays Nothing rather than an empty array, so callers must test for Nothing before
        ''' looping.
        ''' </summary>
        Private requestField() As CartModifyRequest
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                ' The getter returns the stored reference exactly as set or deserialized. It never
                ' substitutes a default, so an unset property reads as Nothing.
                Return Me.marketplaceDomainField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads the
                ' property back already sees the new value. The event fires on every assignment,
                ' including one that repeats the current value. It also fires while XmlSerializer
                ' fills the object, because the serializer assigns through these public setters.
                Me.marketplaceDomainField = value
                ' This literal must match the property name exactly, because listeners such as
                ' data bindings compare against it. Renaming the property without changing the
                ' literal makes their updates stop without any error.
                Me.RaisePropertyChanged("MarketplaceDomain")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AWSAccessKeyId() As String
            Get
                ' Like every member here, this property carries an Order value on its XML
                ' attribute. XmlSerializer rejects a type that mixes members with and without
                ' Order, so any member added to this class needs its own unique Order.
                Return Me.aWSAccessKeyIdField
            End Get
            Set
                Me.aWSAccessKeyIdField = value
                Me.RaisePropertyChanged("AWSAccessKeyId")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Validate() As String
            Get
                ' Validate and XMLEscaping are typed as String, not Boolean. Any text, for example
                ' "True", "false" or "yes", passes through to the XML unchanged, and nothing here
                ' restricts the allowed values.
                Return Me.validateField
            End Get
            Set
                Me.validateField = value
                Me.RaisePropertyChanged("Validate")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As CartModifyRequest
            Get
                ' The name is bracketed because Shared is a Visual Basic keyword. The XML element
                ' and the name raised in PropertyChanged are both still plain Shared.
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CartModifyRequest()
            Get
                ' The getter hands out the array itself. Changing one of its elements therefore
                ' bypasses the setter and raises no PropertyChanged; only assigning a whole new
                ' array notifies listeners.
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets binding frameworks subscribe to these change
        ''' notifications. An instance with no subscribers still works, because RaiseEvent does
        ''' nothing when the event has no handlers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event with Me as sender and a new PropertyChangedEventArgs for each call. It
        ''' is Protected, so a derived class can raise notifications for its own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartModifyResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' OperationRequest has Order 0 and the Cart array Order 1. That fixes the element sequence
        ''' the serializer writes and expects when reading.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Each Cart element in the reply becomes one array entry. When the reply has no Cart
        ''' element, the array is left as Nothing, so code reading the response must handle Nothing.
        ''' </summary>
        Private cartField() As Cart
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Cart", Order:=1)>  _
        Public Property Cart() As Cart()
            Get
                ' Returns the same array instance each time, so two callers reading Cart share the
                ' same Cart objects.
                Return Me.cartField
            End Get
            Set
                Me.cartField = value
                Me.RaisePropertyChanged("Cart")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously on the thread that assigns the property. A slow or throwing
        ''' handler therefore delays or aborts the assignment, including one made during
        ''' deserialization.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartModifyRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartModify As CartModify
        
        ''' <summary>
        ''' IsWrapped false on the message contract makes the CartModify element the body content
        ''' itself, with no extra element named after this class. This parameterless constructor
        ''' lets WCF create the object before filling it, and it leaves CartModify as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Only stores the given request. Nothing is accepted and simply stored, because no
        ''' argument check is made.
        ''' </summary>
        Public Sub New(ByVal CartModify As CartModify)
            MyBase.New
            Me.CartModify = CartModify
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartModifyResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartModifyResponse As CartModifyResponse
        
        ''' <summary>
        ''' On the reply side, WCF creates this object with this constructor. CartModifyResponse
        ''' starts as Nothing and receives whatever the single body member deserializes to.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets code build a reply message directly, for example in tests. The argument is stored
        ''' unchanged, and no copy is made.
        ''' </summary>
        Public Sub New(ByVal CartModifyResponse As CartModifyResponse)
            MyBase.New
            Me.CartModifyResponse = CartModifyResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartClear
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The fields and their element order match CartModify exactly. The only difference is that
        ''' Shared and Request here use CartClearRequest.
        ''' </summary>
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' A single CartClearRequest, written as the Shared element at Order 6, before any Request
        ''' elements.
        ''' </summary>
        Private sharedField As CartClearRequest
        
        ''' <summary>
        ''' Serialized as repeated Request elements with no wrapper around them. The field stays
        ''' Nothing when the XML contains none.
        ''' </summary>
        Private requestField() As CartClearRequest
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AWSAccessKeyId() As String
            Get
                ' Setting this property, like any property here, raises PropertyChanged even when
                ' the new value equals the old one.
                Return Me.aWSAccessKeyIdField
            End Get
            Set
                Me.aWSAccessKeyIdField = value
                Me.RaisePropertyChanged("AWSAccessKeyId")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As CartClearRequest
            Get
                ' The bracketed name avoids the Shared keyword, and the notification below still
                ' uses the plain name Shared.
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CartClearRequest()
            Get
                ' Returns the live array, so element changes bypass the notification in the
                ' setter.
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' The event is raised only from RaisePropertyChanged. That method is called only from the
        ''' property setters.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sender is always Me. Handlers can read the changed property back through the sender.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartClearResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This response has the same shape as CartModifyResponse: the echoed OperationRequest
        ''' first, then the Cart elements.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Nothing when the reply has no Cart element. Otherwise it holds one entry per Cart
        ''' element, in document order.
        ''' </summary>
        Private cartField() As Cart
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        ''' <summary>
        ''' The notification works as in the other classes. A handler sees the new field value,
        ''' because the field is assigned before the event is raised.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartClearRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartClear As CartClear
        
        ''' <summary>
        ''' Lets WCF create the message before filling it. CartClear remains Nothing until the body
        ''' is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given CartClear as the unwrapped body member, without copying or checking it.
        ''' </summary>
        Public Sub New(ByVal CartClear As CartClear)
            MyBase.New
            Me.CartClear = CartClear
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CartClearResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CartClearResponse As CartClearResponse
        
        ''' <summary>
        ''' Used on the reply side. CartClearResponse starts as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the response reference unchanged.
        ''' </summary>
        Public Sub New(ByVal CartClearResponse As CartClearResponse)
            MyBase.New
            Me.CartClearResponse = CartClearResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TransactionLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The six option strings are the same as in the two cart requests, and they keep the same
        ''' Order values from 0 to 5.
        ''' </summary>
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Typed as TransactionLookupRequest, a different class from the Request type used inside
        ''' Transactions on the reply side.
        ''' </summary>
        Private sharedField As TransactionLookupRequest
        
        ''' <summary>
        ''' Each entry becomes one Request element with no wrapping element. The field is Nothing
        ''' when none are present.
        ''' </summary>
        Private requestField() As TransactionLookupRequest
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As TransactionLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As TransactionLookupRequest()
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TransactionLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The operation echo comes first at Order 0, as in the cart responses.
        ''' </summary>
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' This is an array, so one response can hold several Transactions groups, each with its
        ''' own Request, counts and Transaction list. It is Nothing when the reply has no
        ''' Transactions element.
        ''' </summary>
        Private transactionsField() As Transactions
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Transactions", Order:=1)>  _
        Public Property Transactions() As Transactions()
            Get
                Return Me.transactionsField
            End Get
            Set
                Me.transactionsField = value
                Me.RaisePropertyChanged("Transactions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Transactions
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Typed as Request, a class different from the TransactionLookupRequest used when sending.
        ''' Its contents are stored as received.
        ''' </summary>
        Private requestField As Request
        
        ''' <summary>
        ''' With DataType nonNegativeInteger on a String property, XmlSerializer keeps the count as
        ''' text. A value of 25 stays the string "25" until a caller parses it. The schema type has
        ''' no upper bound, so parsing into Integer or Long can overflow where the String itself
        ''' cannot.
        ''' </summary>
        Private totalResultsField As String
        
        ''' <summary>
        ''' The page count is kept as text in the same way as TotalResults. Nothing here checks it
        ''' against TotalResults or against the number of Transaction entries.
        ''' </summary>
        Private totalPagesField As String
        
        Private transactionField() As Transaction
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1, DataType:="nonNegativeInteger")>  _
        Public Property TotalResults() As String
            Get
                ' Returned exactly as read. It can be Nothing when the element is missing, so
                ' parse it with a check rather than assuming a number.
                Return Me.totalResultsField
            End Get
            Set
                Me.totalResultsField = value
                Me.RaisePropertyChanged("TotalResults")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2, DataType:="nonNegativeInteger")>  _
        Public Property TotalPages() As String
            Get
                Return Me.totalPagesField
            End Get
            Set
                Me.totalPagesField = value
                Me.RaisePropertyChanged("TotalPages")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Transaction", Order:=3)>  _
        Public Property Transaction() As Transaction()
            Get
                ' Holds one entry per Transaction element. Its length need not equal TotalResults,
                ' because no code here links the two.
                Return Me.transactionField
            End Get
            Set
                Me.transactionField = value
                Me.RaisePropertyChanged("Transaction")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Transaction
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Every identifier and name in a Transaction is kept as a String and never parsed.
        ''' </summary>
        Private transactionIdField As String
        
        Private sellerIdField As String
        
        Private conditionField As String
        
        ''' <summary>
        ''' TransactionDate and TransactionDateEpoch are two independent strings. Nothing here
        ''' converts either one or checks that both describe the same moment, so code needing a
        ''' DateTime must parse one of them itself.
        ''' </summary>
        Private transactionDateField As String
        
        Private transactionDateEpochField As String
        
        Private sellerNameField As String
        
        Private payingCustomerIdField As String
        
        Private orderingCustomerIdField As String
        
        ''' <summary>
        ''' A single TransactionTotals object written at Order 8. It is Nothing when the reply
        ''' carries no Totals element.
        ''' </summary>
        Private totalsField As TransactionTotals
        
        ''' <summary>
        ''' XmlArray with XmlArrayItem writes a wrapping TransactionItems element that holds
        ''' TransactionItem children. This differs from the bare repeated elements used for Request
        ''' and Cart. An empty array writes an empty wrapper element, and a null one writes nothing.
        ''' </summary>
        Private transactionItemsField() As TransactionItem
        
        ''' <summary>
        ''' Uses the same wrapper pattern, but each child element is named Shipment, not
        ''' TransactionShipment. The attribute's name, not the class name, decides the element name.
        ''' </summary>
        Private shipmentsField() As TransactionShipment
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TransactionId() As String
            Get
                Return Me.transactionIdField
            End Get
            Set
                Me.transactionIdField = value
                Me.RaisePropertyChanged("TransactionId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SellerId() As String
            Get
                Return Me.sellerIdField
            End Get
            Set
                Me.sellerIdField = value
                Me.RaisePropertyChanged("SellerId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Condition() As String
            Get
                Return Me.conditionField
            End Get
            Set
                Me.conditionField = value
                Me.RaisePropertyChanged("Condition")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property TransactionDate() As String
            Get
                Return Me.transactionDateField
            End Get
            Set
                Me.transactionDateField = value
                Me.RaisePropertyChanged("TransactionDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property TransactionDateEpoch() As String
            Get
                Return Me.transactionDateEpochField
            End Get
            Set
                Me.transactionDateEpochField = value
                Me.RaisePropertyChanged("TransactionDateEpoch")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SellerName() As String
            Get
                Return Me.sellerNameField
            End Get
            Set
                Me.sellerNameField = value
                Me.RaisePropertyChanged("SellerName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property PayingCustomerId() As String
            Get
                Return Me.payingCustomerIdField
            End Get
            Set
                Me.payingCustomerIdField = value
                Me.RaisePropertyChanged("PayingCustomerId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property OrderingCustomerId() As String
            Get
                Return Me.orderingCustomerIdField
            End Get
            Set
                Me.orderingCustomerIdField = value
                Me.RaisePropertyChanged("OrderingCustomerId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Totals() As TransactionTotals
            Get
                Return Me.totalsField
            End Get
            Set
                Me.totalsField = value
                Me.RaisePropertyChanged("Totals")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("TransactionItem", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=9)>  _
        Public Property TransactionItems() As TransactionItem()
            Get
                ' IsNullable false on the item attribute means a Nothing entry in the array
                ' produces no xsi:nil element.
                Return Me.transactionItemsField
            End Get
            Set
                Me.transactionItemsField = value
                Me.RaisePropertyChanged("TransactionItems")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Shipment", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute(Order:=10)>  _
        Public Property Shipments() As TransactionShipment()
            Get
                ' Returns the live array, so replacing one shipment in place raises no
                ' PropertyChanged.
                Return Me.shipmentsField
            End Get
            Set
                Me.shipmentsField = value
                Me.RaisePropertyChanged("Shipments")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TransactionTotals
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Five independent amounts, each a Price. No member computes Total from the others or
        ''' checks that Subtotal, Tax, ShippingCharge and Promotion add up to it, so each holds
        ''' whatever the XML carried.
        ''' </summary>
        Private totalField As Price
        
        Private subtotalField As Price
        
        Private taxField As Price
        
        Private shippingChargeField As Price
        
        Private promotionField As Price
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Total() As Price
            Get
                ' Returns the Total Price as deserialized. It is Nothing when the element was
                ' absent, which is a case callers must expect.
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
                Me.RaisePropertyChanged("Total")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Subtotal() As Price
            Get
                ' Subtotal is stored separately from Total, and nothing here derives one from the
                ' other.
                Return Me.subtotalField
            End Get
            Set
                Me.subtotalField = value
                Me.RaisePropertyChanged("Subtotal")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Tax() As Price
            Get
                Return Me.taxField
            End Get
            Set
                ' Assigning Tax, or any amount, raises PropertyChanged for that one property only.
                ' Nothing recalculates the other totals or raises notifications for them.
                Me.taxField = value
                Me.RaisePropertyChanged("Tax")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ShippingCharge() As Price
            Get
                Return Me.shippingChargeField
            End Get
            Set
                Me.shippingChargeField = value
                Me.RaisePropertyChanged("ShippingCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Promotion() As Price
            Get
                ' Promotion is held as its own Price, and nothing here adds it to or subtracts it
                ' from Total.
                Return Me.promotionField
            End Get
            Set
                Me.promotionField = value
                Me.RaisePropertyChanged("Promotion")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously within each setter, so they also run for each amount as the
        ''' XmlSerializer fills this object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Creates new event arguments for each call, carrying the property name passed by the
            ' setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
