' Holds the request and response types for several operations of the Amazon product advertising
' web service, mapped onto XML in the service namespace named by each type's attributes. Each data
' class stores plain fields behind public properties; every setter stores the new value and then
' raises PropertyChanged, so bound views or listeners learn of each assignment, including those
' the XmlSerializer makes while reading a reply. Arrays map to repeated sibling elements, and
' numeric-looking elements are kept as text. The small classes with body-member fields wrap one
' request or response object so the service channel can place it in a message body. Option Strict
' forbids implicit narrowing and late binding, and Option Explicit requires every variable to be
' declared.
Option Strict On
Option Explicit On


Namespace Amazon.ECS
    
    ''' <summary>
    ''' Anonymous XML type in the service namespace: the serializer uses it only as the content of
    ''' an enclosing element, so it gets no named schema type of its own; Serializable also allows
    ''' runtime serialization of its fields, and DebuggerStepThrough makes the debugger step over
    ''' its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SearchInside
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept as a string even though the element is declared as a non-negative integer, so a
        ''' caller wanting a count must parse it, and the field is Nothing until a value is assigned
        ''' or read from XML.
        ''' </summary>
        Private totalExcerptsField As String
        
        Private excerptField As SearchInsideExcerpt
        
        ''' <summary>
        ''' Order values fix the element sequence the serializer writes and expects; once one member
        ''' of a type uses Order, the XmlSerializer requires every serialized element member of that
        ''' type to carry one, so a new property here needs its own Order as well.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property TotalExcerpts() As String
            Get
                Return Me.totalExcerptsField
            End Get
            Set
                ' The field is written before the event is raised, so a handler that reads
                ' TotalExcerpts back already sees the new value.
                Me.totalExcerptsField = value
                ' The name string must match the property name exactly, because listeners compare
                ' it; renaming the property without changing this text leaves handlers waiting for
                ' a name that is never sent.
                Me.RaisePropertyChanged("TotalExcerpts")
            End Set
        End Property
        
        ''' <summary>
        ''' A single element, not an array, so only one excerpt is held even if the reply repeats
        ''' the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Excerpt() As SearchInsideExcerpt
            Get
                Return Me.excerptField
            End Get
            Set
                Me.excerptField = value
                Me.RaisePropertyChanged("Excerpt")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every setter in this class with no check for an unchanged value, so assigning
        ''' the same string twice notifies twice.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can raise notifications for members of its own; the sender
        ''' is always this instance.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so objects built and filled
            ' without listeners pay only for creating the event arguments.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one excerpt entry in the same anonymous-type form, with all five elements typed as
    ''' text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SearchInsideExcerpt
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private checksumField As String
        
        Private pageTypeField As String
        
        Private pageNumberField As String
        
        Private sequenceNumberField As String
        
        Private textField As String
        
        ''' <summary>
        ''' Orders run from 0 to 4, which is the element order written for an excerpt; reordering
        ''' these numbers changes the XML the serializer emits and accepts.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Checksum() As String
            Get
                Return Me.checksumField
            End Get
            Set
                Me.checksumField = value
                Me.RaisePropertyChanged("Checksum")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PageType() As String
            Get
                Return Me.pageTypeField
            End Get
            Set
                Me.pageTypeField = value
                Me.RaisePropertyChanged("PageType")
            End Set
        End Property
        
        ''' <summary>
        ''' PageNumber and SequenceNumber are plain strings with no DataType, so no number format is
        ''' enforced when they are read or written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PageNumber() As String
            Get
                Return Me.pageNumberField
            End Get
            Set
                Me.pageNumberField = value
                Me.RaisePropertyChanged("PageNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SequenceNumber() As String
            Get
                Return Me.sequenceNumberField
            End Get
            Set
                Me.sequenceNumberField = value
                Me.RaisePropertyChanged("SequenceNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' The Text property is an ordinary element here; it does not become the element's inner
        ''' text, because that would need an XmlText attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
                Me.RaisePropertyChanged("Text")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes another version of an item through three text elements, written in the order ASIN,
    ''' Title, Binding.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemAlternateVersion
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private aSINField As String
        
        Private titleField As String
        
        Private bindingField As String
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Binding() As String
            Get
                Return Me.bindingField
            End Get
            Set
                Me.bindingField = value
                Me.RaisePropertyChanged("Binding")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups Bin entries; its NarrowBy value travels as an XML attribute on the enclosing element
    ''' rather than as a child element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SearchBinSet
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private binField() As Bin
        
        Private narrowByField As String
        
        ''' <summary>
        ''' The element name given here makes each Bin a repeated sibling element with no wrapping
        ''' container; the field stays Nothing until an array is assigned or elements are read, so
        ''' callers should check for Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Bin", Order:=0)>  _
        Public Property Bin() As Bin()
            Get
                Return Me.binField
            End Get
            Set
                ' The event fires only when the array reference is replaced; changing an element
                ' of the existing array in place raises nothing.
                Me.binField = value
                Me.RaisePropertyChanged("Bin")
            End Set
        End Property
        
        ''' <summary>
        ''' As an attribute member it takes no Order, and a Nothing value means the attribute is
        ''' omitted when writing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NarrowBy() As String
            Get
                Return Me.narrowByField
            End Get
            Set
                Me.narrowByField = value
                Me.RaisePropertyChanged("NarrowBy")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One bin carries a name, a count kept as text, and any number of name and value parameters,
    ''' serialized in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Bin
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private binNameField As String
        
        Private binItemCountField As String
        
        Private binParameterField() As BinBinParameter
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BinName() As String
            Get
                Return Me.binNameField
            End Get
            Set
                Me.binNameField = value
                Me.RaisePropertyChanged("BinName")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared as a positive integer in the XML type but stored as a string, so a value such
        ''' as "12" must be parsed by the caller and no range is checked here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=1)>  _
        Public Property BinItemCount() As String
            Get
                Return Me.binItemCountField
            End Get
            Set
                Me.binItemCountField = value
                Me.RaisePropertyChanged("BinItemCount")
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated BinParameter elements map to this array in document order, so index 0 is the
        ''' first parameter element read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BinParameter", Order:=2)>  _
        Public Property BinParameter() As BinBinParameter()
            Get
                Return Me.binParameterField
            End Get
            Set
                Me.binParameterField = value
                Me.RaisePropertyChanged("BinParameter")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A single name and value pair belonging to a Bin, both written as child elements rather than
    ''' attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class BinBinParameter
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nameField As String
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this setter the lowercase value is the implicit Set parameter, not the
                ' Value property, so the new text goes into the field and no recursive call is
                ' made.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A message contract with IsWrapped false: its one body member is placed straight into the
    ''' message body with no extra wrapper element around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ItemSearchRequest1
        
        ''' <summary>
        ''' The namespace here sets the XML namespace of the body element, and Order 0 places it
        ''' first, which is the only position because there is one member.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ItemSearch As ItemSearch
        
        ''' <summary>
        ''' The parameterless form leaves ItemSearch as Nothing, so it must be assigned before the
        ''' message is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter shares the field's name, so Me selects the field; without it the
        ''' assignment would set the parameter to itself.
        ''' </summary>
        Public Sub New(ByVal ItemSearch As ItemSearch)
            MyBase.New
            Me.ItemSearch = ItemSearch
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps a search reply the same way, so the reply body element is read directly into
    ''' ItemSearchResponse with no wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ItemSearchResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ItemSearchResponse As ItemSearchResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ItemSearchResponse As ItemSearchResponse)
            MyBase.New
            Me.ItemSearchResponse = ItemSearchResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' A lookup request: six text settings are followed by an optional shared request element and
    ''' any number of per-request elements, written in Order 0 through 7.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' A single request object that sits beside the Request array; it is serialized once as its
        ''' own element.
        ''' </summary>
        Private sharedField As ItemLookupRequest
        
        ''' <summary>
        ''' Each entry becomes one Request element, in array order; the field is Nothing until
        ''' assigned.
        ''' </summary>
        Private requestField() As ItemLookupRequest
        
        ''' <summary>
        ''' Element order matters here, because the serializer writes these properties in the
        ''' sequence 0 to 7 and expects them in that sequence when reading.
        ''' </summary>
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
        
        ''' <summary>
        ''' Stored and sent as free text; this class checks no allowed values for XMLEscaping or
        ''' Validate.
        ''' </summary>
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
        ''' The brackets let the keyword Shared be used as a property name; the XML element name
        ''' comes from the property name, so the element is written as Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As ItemLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                ' The event name is the plain word without brackets, matching what listeners see
                ' as the property name.
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Request elements repeat with no wrapping element, as set by the explicit name, so
        ''' assigning an array of three entries writes three Request elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As ItemLookupRequest()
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
    ''' The lookup reply: the echoed operation request first, then any number of Items elements, in
    ''' that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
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
        ''' Each Items element in the reply becomes one array entry; if the reply has none, the
        ''' array keeps its initial Nothing.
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
    ''' Carries an ItemLookup object as the unwrapped message body for a lookup call; the
    ''' constructor taking the object fills it in one step.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ItemLookupRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ItemLookup As ItemLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ItemLookup As ItemLookup)
            MyBase.New
            Me.ItemLookup = ItemLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Receives the lookup reply; after deserialization the reply object is read from the
    ''' ItemLookupResponse field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ItemLookupResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public ItemLookupResponse As ItemLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ItemLookupResponse As ItemLookupResponse)
            MyBase.New
            Me.ItemLookupResponse = ItemLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Built in the same shape as ItemLookup, the same six text settings in the same order, but its
    ''' shared and per-request elements hold browse node lookup requests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class BrowseNodeLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        Private sharedField As BrowseNodeLookupRequest
        
        Private requestField() As BrowseNodeLookupRequest
        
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
        ''' The bracketed name lets the keyword be used, and the serialized element is still named
        ''' Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As BrowseNodeLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated Request elements, one per array entry, with no container element around them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As BrowseNodeLookupRequest()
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
    ''' The browse node reply: the echoed operation request first, then each BrowseNodes element as
    ''' one array entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class BrowseNodeLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        Private browseNodesField() As BrowseNodes
        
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
        ''' Replacing this array raises PropertyChanged, but editing entries in place does not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BrowseNodes", Order:=1)>  _
        Public Property BrowseNodes() As BrowseNodes()
            Get
                Return Me.browseNodesField
            End Get
            Set
                Me.browseNodesField = value
                Me.RaisePropertyChanged("BrowseNodes")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Places a BrowseNodeLookup object directly in the message body for the browse node call, with
    ''' no wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class BrowseNodeLookupRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public BrowseNodeLookup As BrowseNodeLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal BrowseNodeLookup As BrowseNodeLookup)
            MyBase.New
            Me.BrowseNodeLookup = BrowseNodeLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Receives the browse node reply; the parameterless form leaves the field Nothing until the
    ''' reply is read or a value is assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class BrowseNodeLookupResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public BrowseNodeLookupResponse As BrowseNodeLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal BrowseNodeLookupResponse As BrowseNodeLookupResponse)
            MyBase.New
            Me.BrowseNodeLookupResponse = BrowseNodeLookupResponse
        End Sub
    End Class
    
End Namespace
