' Defines the XML data classes and message wrappers for three list and customer operations of a
' web service: list search, list lookup and customer content search. Each request root carries the
' same six string settings, then a single Shared request item, then a Request array, all in a
' fixed element order. Each response root carries an OperationRequest and then an array of result
' groups, Lists or Customers, that hold paging totals and the items themselves. Every data class
' keeps its values in private fields and raises PropertyChanged from each setter, so any listener
' sees every assignment. The classes whose names end in 1 wrap one request or response object as
' the unwrapped body of a service message.
Option Strict On
Option Explicit On


Namespace Amazon.ECS
    
    ''' <summary>
    ''' Root of a list search request. XmlType ties every element below to the service's schema
    ''' namespace, so changing that string changes the XML the service receives. Order values 0
    ''' through 7 fix the element sequence. XmlSerializer rejects a type where only some serialized
    ''' members have an Order, so any property added here needs an Order value as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ListSearch
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields are read and written through the properties below, and the properties are
        ''' where change notification happens. Assigning a field directly from inside the class
        ''' would skip PropertyChanged.
        ''' </summary>
        Private marketplaceDomainField As String
        
        ''' <summary>
        ''' Credential and account strings are held as plain text and written out in Order sequence
        ''' after MarketplaceDomain. The class performs no check on their content or presence.
        ''' </summary>
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Holds one item of the same type as the Request array entries. The class never merges the
        ''' two; it only serializes them side by side as elements 6 and 7.
        ''' </summary>
        Private sharedField As ListSearchRequest
        
        ''' <summary>
        ''' Starts as Nothing, as do all fields here, until a caller or the serializer assigns it.
        ''' Code that iterates it must test for Nothing first.
        ''' </summary>
        Private requestField() As ListSearchRequest
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                Return Me.marketplaceDomainField
            End Get
            Set
                ' The setter assigns and notifies without comparing old and new values, so setting
                ' the same value twice raises PropertyChanged twice. Every setter in this file
                ' follows this pattern.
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
        ''' Shared is a Visual Basic keyword, so the property name must be bracketed. XmlSerializer
        ''' still takes the element name from the property name, so the element is written as
        ''' Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As ListSearchRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array, rather than XmlArray, flattens it. Each entry becomes its own
        ''' sibling Request element with no wrapping parent: an array of three items yields three
        ''' Request elements after Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As ListSearchRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements the INotifyPropertyChanged contract. Handlers receive this instance as sender
        ''' and the literal name passed by the setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so derived classes can notify for their own members. RaiseEvent does nothing
        ''' when no handler is attached, so setters behave the same with or without listeners.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The name string must match the property name exactly for binding code to refresh the
            ' right member. Renaming a property without updating its literal quietly breaks
            ' notification for it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to a list search: OperationRequest is written first at Order 0, then the result groups
    ''' at Order 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ListSearchResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' The same Lists type is also used by ListLookupResponse, so any change to Lists alters
        ''' both replies.
        ''' </summary>
        Private listsField() As Lists
        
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
        ''' Flattened like the request arrays: each group is a separate Lists element directly under
        ''' the response element, and the property is Nothing until something assigns it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Lists", Order:=1)>  _
        Public Property Lists() As Lists()
            Get
                Return Me.listsField
            End Get
            Set
                Me.listsField = value
                Me.RaisePropertyChanged("Lists")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One group of list results, holding the echoed Request, the paging totals and the List items
    ''' in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Lists
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private requestField As Request
        
        ''' <summary>
        ''' TotalResults and TotalPages are typed String, so the text is carried as-is and callers
        ''' must parse it. For example, "12" must go through Integer.Parse to give 12. When the
        ''' element is absent, the field stays Nothing.
        ''' </summary>
        Private totalResultsField As String
        
        Private totalPagesField As String
        
        Private listField() As List
        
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
        ''' DataType maps the property to the schema's nonNegativeInteger. That type has no upper
        ''' bound, and a String can hold any of its values, where a fixed-size numeric type could
        ''' overflow on a very large total.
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
        ''' Each List entry is written as its own List element after TotalPages, with no enclosing
        ''' collection element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("List", Order:=3)>  _
        Public Property List() As List()
            Get
                Return Me.listField
            End Get
            Set
                Me.listField = value
                Me.RaisePropertyChanged("List")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract that carries a ListSearch for a service call. IsWrapped false means no
    ''' extra wrapper element surrounds the body, so the ListSearch element itself is the body
    ''' content.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ListSearchRequest1
        
        ''' <summary>
        ''' Without a wrapper, the body part's namespace comes from this attribute. It must match
        ''' the XmlType namespace on ListSearch, or the element would be written in a namespace the
        ''' schema does not expect.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ListSearch As ListSearch
        
        ''' <summary>
        ''' Leaves ListSearch as Nothing. A caller must assign the field before the message is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reference it is given. ListSearch is a class, so later changes to that object
        ''' are visible through this message.
        ''' </summary>
        Public Sub New(ByVal ListSearch As ListSearch)
            MyBase.New
            Me.ListSearch = ListSearch
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the list search reply. The reply data is read from the
    ''' ListSearchResponse field after a call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ListSearchResponse1
        
        ''' <summary>
        ''' Namespace and Order mirror the request wrapper, so the body element is matched by name
        ''' within the service namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ListSearchResponse As ListSearchResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given response reference directly, mirroring the request wrapper's
        ''' constructor.
        ''' </summary>
        Public Sub New(ByVal ListSearchResponse As ListSearchResponse)
            MyBase.New
            Me.ListSearchResponse = ListSearchResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Root of a list lookup request, with the same six settings and element order as ListSearch.
    ''' Shared and Request use ListLookupRequest instead, so the two request roots cannot be
    ''' swapped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ListLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Single item of the ListLookupRequest type, written as the Shared element at Order 6
        ''' ahead of the Request array.
        ''' </summary>
        Private sharedField As ListLookupRequest
        
        ''' <summary>
        ''' Nothing until assigned. The serializer writes no Request elements for it in that case.
        ''' </summary>
        Private requestField() As ListLookupRequest
        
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
        Public Property [Shared]() As ListLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened array: each ListLookupRequest is a sibling Request element. The element name
        ''' is fixed here, so it does not depend on the item type's name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As ListLookupRequest()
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
        ''' Same notification helper as in the other classes. Each class declares its own event and
        ''' helper because none of them shares a base class beyond Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Lookup reply with the same members and order as ListSearchResponse, reusing OperationRequest
    ''' and Lists. Code that reads either reply can treat the Lists array the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ListLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Shares the Lists type with ListSearchResponse, so paging totals are strings here too.
        ''' </summary>
        Private listsField() As Lists
        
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
        
        <System.Xml.Serialization.XmlElementAttribute("Lists", Order:=1)>  _
        Public Property Lists() As Lists()
            Get
                Return Me.listsField
            End Get
            Set
                Me.listsField = value
                Me.RaisePropertyChanged("Lists")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract carrying a ListLookup. Like ListSearchRequest1, it writes the ListLookup
    ''' element directly as the body without a wrapper.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ListLookupRequest1
        
        ''' <summary>
        ''' The namespace must match the one on ListLookup's XmlType for the body element to line up
        ''' with the schema.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ListLookup As ListLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given reference and does not copy the request.
        ''' </summary>
        Public Sub New(ByVal ListLookup As ListLookup)
            MyBase.New
            Me.ListLookup = ListLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the lookup reply. After a call, the reply data is read from the
    ''' ListLookupResponse field.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ListLookupResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ListLookupResponse As ListLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reply reference as given.
        ''' </summary>
        Public Sub New(ByVal ListLookupResponse As ListLookupResponse)
            MyBase.New
            Me.ListLookupResponse = ListLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Root of a customer content search request. It has the six shared settings at Orders 0 to 5,
    ''' then Shared and Request typed as CustomerContentSearchRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerContentSearch
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Single CustomerContentSearchRequest written as the Shared element, independent of the
        ''' entries in the Request array.
        ''' </summary>
        Private sharedField As CustomerContentSearchRequest
        
        Private requestField() As CustomerContentSearchRequest
        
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
        Public Property [Shared]() As CustomerContentSearchRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened: each entry is a Request element directly under the root, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As CustomerContentSearchRequest()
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
    ''' Reply to a customer content search. OperationRequest comes first, then Customers groups
    ''' instead of Lists groups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerContentSearchResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Array of Customers groups. It is Nothing until assigned, so callers must test for
        ''' Nothing before reading the customers.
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
        ''' Each group is written as its own Customers element under the response element.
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
    ''' Customer counterpart of Lists, with the same layout: echoed Request, TotalResults,
    ''' TotalPages, then the items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Customers
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private requestField As Request
        
        ''' <summary>
        ''' Carried as text for the same reason as in Lists. Callers parse these strings themselves
        ''' and handle Nothing when the element is absent.
        ''' </summary>
        Private totalResultsField As String
        
        Private totalPagesField As String
        
        Private customerField() As Customer
        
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
        ''' Mapped to nonNegativeInteger while kept as a String, matching TotalResults in Lists.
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
        ''' Each Customer entry becomes a separate Customer element after TotalPages.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Customer", Order:=3)>  _
        Public Property Customer() As Customer()
            Get
                Return Me.customerField
            End Get
            Set
                Me.customerField = value
                Me.RaisePropertyChanged("Customer")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One customer record. CustomerId, Nickname, Birthday, WishListId, Location, CustomerReviews
    ''' and Tags are written in Order 0 through 6.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Customer
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private customerIdField As String
        
        Private nicknameField As String
        
        ''' <summary>
        ''' Birthday is stored as raw text with no date parsing. Callers must interpret the format
        ''' themselves.
        ''' </summary>
        Private birthdayField As String
        
        Private wishListIdField As String
        
        ''' <summary>
        ''' Nested CustomerLocation object, serialized as a child Location element holding its own
        ''' ordered fields.
        ''' </summary>
        Private locationField As CustomerLocation
        
        ''' <summary>
        ''' Flattened array: each entry is a CustomerReviews element directly inside Customer.
        ''' </summary>
        Private customerReviewsField() As CustomerReviews
        
        ''' <summary>
        ''' Single Tags object rather than an array, so at most one Tags element is written.
        ''' </summary>
        Private tagsField As Tags
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set
                Me.customerIdField = value
                Me.RaisePropertyChanged("CustomerId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Nickname() As String
            Get
                Return Me.nicknameField
            End Get
            Set
                Me.nicknameField = value
                Me.RaisePropertyChanged("Nickname")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Birthday() As String
            Get
                Return Me.birthdayField
            End Get
            Set
                Me.birthdayField = value
                Me.RaisePropertyChanged("Birthday")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property WishListId() As String
            Get
                Return Me.wishListIdField
            End Get
            Set
                Me.wishListIdField = value
                Me.RaisePropertyChanged("WishListId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Location() As CustomerLocation
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
                Me.RaisePropertyChanged("Location")
            End Set
        End Property
        
        ''' <summary>
        ''' Element name fixed as CustomerReviews for each array entry, matching the property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerReviews", Order:=5)>  _
        Public Property CustomerReviews() As CustomerReviews()
            Get
                Return Me.customerReviewsField
            End Get
            Set
                Me.customerReviewsField = value
                Me.RaisePropertyChanged("CustomerReviews")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Tags() As Tags
            Get
                Return Me.tagsField
            End Get
            Set
                Me.tagsField = value
                Me.RaisePropertyChanged("Tags")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Location details for a customer, made of four optional strings written in Order 0 to 3. Any
    ''' element missing from the XML leaves its field Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerLocation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' UserDefinedLocation is kept alongside City, State and Country. The class does not
        ''' reconcile them; each is carried independently.
        ''' </summary>
        Private userDefinedLocationField As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private countryField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property UserDefinedLocation() As String
            Get
                Return Me.userDefinedLocationField
            End Get
            Set
                Me.userDefinedLocationField = value
                Me.RaisePropertyChanged("UserDefinedLocation")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("City")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
                Me.RaisePropertyChanged("State")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
                Me.RaisePropertyChanged("Country")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract carrying a CustomerContentSearch. The search element is written directly as
    ''' the unwrapped body.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CustomerContentSearchRequest1
        
        ''' <summary>
        ''' The namespace must match CustomerContentSearch's XmlType namespace so the body element
        ''' is recognized under the schema.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public CustomerContentSearch As CustomerContentSearch
        
        ''' <summary>
        ''' Leaves CustomerContentSearch as Nothing until the field is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the given request reference, so edits to that object after construction are sent
        ''' with the message.
        ''' </summary>
        Public Sub New(ByVal CustomerContentSearch As CustomerContentSearch)
            MyBase.New
            Me.CustomerContentSearch = CustomerContentSearch
        End Sub
    End Class
    
End Namespace
