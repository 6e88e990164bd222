' Holds the data classes that XmlSerializer maps to and from the service's XML messages: help
' metadata (OperationInformation, ResponseGroupInformation), the ItemSearch request that carries
' ItemSearchRequest objects, and the ItemSearchResponse to Items to
' Item/SearchResultsMapSearchIndex/CorrectedQuery chain that a search result is read into.
' HelpRequest1 and HelpResponse1 are message-contract wrappers that place a Help or HelpResponse
' object directly in a SOAP body. Each XML-mapped class keeps its values in private backing
' fields, and each setter raises PropertyChanged with the property's name so that bound views
' refresh. The Order value on each property fixes the element sequence on the wire, so changing or
' renumbering one changes what is read and written.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Amazon.ECS
    
    ''' <summary>
    ''' AnonymousType:=true maps the class to an element whose type is declared inline rather than
    ''' as a named schema type, and the Namespace argument puts all of its child elements in the
    ''' service's namespace. DebuggerStepThrough makes the debugger skip over these accessors, so
    ''' breakpoints inside them are not stepped into.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class OperationInformation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nameField As String
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Nothing when the RequiredParameters element is absent from the XML; an empty array when
        ''' the wrapper element is present but has no Parameter children, so callers must handle
        ''' both cases.
        ''' </summary>
        Private requiredParametersField() As String
        
        Private availableParametersField() As String
        
        Private defaultResponseGroupsField() As String
        
        Private availableResponseGroupsField() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                ' The event fires on every assignment, even when the new value equals the old one,
                ' because there is no comparison before raising it. The string passed must match
                ' the property name exactly, or a binding listening for "Name" will not refresh.
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray writes one RequiredParameters wrapper element with a Parameter child for each
        ''' entry. IsNullable:=false means null entries are skipped on output instead of being
        ''' written as nil elements. For example, a wrapper holding two Parameter elements
        ''' deserializes to a two-element array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2), _
         System.Xml.Serialization.XmlArrayItemAttribute("Parameter", IsNullable:=false)> _
        Public Property RequiredParameters() As String()
            Get
                Return Me.requiredParametersField
            End Get
            Set
                Me.requiredParametersField = value
                Me.RaisePropertyChanged("RequiredParameters")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapper-plus-Parameter layout as RequiredParameters, but sits at position
        ''' 3. Both lists come from separate wrapper elements, and nothing here checks that the
        ''' required names also appear among the available ones.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3), _
         System.Xml.Serialization.XmlArrayItemAttribute("Parameter", IsNullable:=false)> _
        Public Property AvailableParameters() As String()
            Get
                Return Me.availableParametersField
            End Get
            Set
                Me.availableParametersField = value
                Me.RaisePropertyChanged("AvailableParameters")
            End Set
        End Property
        
        ''' <summary>
        ''' Entries are ResponseGroup children inside a DefaultResponseGroups wrapper. This list and
        ''' AvailableResponseGroups are independent arrays, and nothing here keeps the two
        ''' consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4), _
         System.Xml.Serialization.XmlArrayItemAttribute("ResponseGroup", IsNullable:=false)> _
        Public Property DefaultResponseGroups() As String()
            Get
                Return Me.defaultResponseGroupsField
            End Get
            Set
                Me.defaultResponseGroupsField = value
                Me.RaisePropertyChanged("DefaultResponseGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' The two attributes appear in the opposite order from the other array properties, but
        ''' attribute order has no effect, so the output is still a wrapper element with
        ''' ResponseGroup children at position 5.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ResponseGroup", IsNullable:=false), _
         System.Xml.Serialization.XmlArrayAttribute(Order:=5)> _
        Public Property AvailableResponseGroups() As String()
            Get
                Return Me.availableResponseGroupsField
            End Get
            Set
                Me.availableResponseGroupsField = value
                Me.RaisePropertyChanged("AvailableResponseGroups")
            End Set
        End Property
        
        ''' <summary>
        ''' Serves as the single notification channel that every setter in this class goes through.
        ''' Listeners receive the property name, not the old or new value, so they must read the
        ''' property again to get the value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In VB, RaiseEvent does nothing when no handler is attached, so setters work without
        ''' subscribers. The method is Protected so that a subclass can raise notifications for its
        ''' own members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ResponseGroupInformation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nameField As String
        
        ''' <summary>
        ''' Kept as raw text exactly as it appears in the XML; no date parsing happens here, so
        ''' callers must convert it themselves and handle an unparsable value.
        ''' </summary>
        Private creationDateField As String
        
        Private validOperationsField() As String
        
        Private elementsField() As String
        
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
        Public Property CreationDate() As String
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
                Me.RaisePropertyChanged("CreationDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Each Operation child inside the ValidOperations wrapper becomes one string, keeping
        ''' document order. A missing wrapper leaves the property as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Operation", IsNullable:=false), _
         System.Xml.Serialization.XmlArrayAttribute(Order:=2)> _
        Public Property ValidOperations() As String()
            Get
                Return Me.validOperationsField
            End Get
            Set
                Me.validOperationsField = value
                Me.RaisePropertyChanged("ValidOperations")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same wrapper-plus-child layout as ValidOperations, with Element as the item
        ''' name; duplicate names in the XML are kept as separate entries.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Element", IsNullable:=false), _
         System.Xml.Serialization.XmlArrayAttribute(Order:=3)> _
        Public Property Elements() As String()
            Get
                Return Me.elementsField
            End Get
            Set
                Me.elementsField = value
                Me.RaisePropertyChanged("Elements")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped:=false puts the Help body member directly into the SOAP body with no surrounding
    ''' operation element, so the element name and namespace come from the member's attribute.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class HelpRequest1
        
        ''' <summary>
        ''' Public field rather than property, so assigning to it raises no change notification; the
        ''' namespace given here must match the one on the XML types, or the body element will not
        ''' be recognised.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)> _
        Public Help As Help
        
        ''' <summary>
        ''' The parameterless constructor lets the message infrastructure create an empty instance
        ''' and then fill the Help field during deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reference it is given without copying it, so later changes to that Help
        ''' object are visible through this wrapper.
        ''' </summary>
        Public Sub New(ByVal Help As Help)
            MyBase.New
            Me.Help = Help
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class HelpResponse1
        
        ''' <summary>
        ''' Same unwrapped body layout as HelpRequest1. When a reply is read, the response payload
        ''' lands in this field, and it stays Nothing if the body element does not match the name or
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)> _
        Public HelpResponse As HelpResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the caller's HelpResponse reference as it is, without copying it; this is a
        ''' convenience for building a reply in code.
        ''' </summary>
        Public Sub New(ByVal HelpResponse As HelpResponse)
            MyBase.New
            Me.HelpResponse = HelpResponse
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemSearch
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        ''' <summary>
        ''' Kept as a string and sent as written; nothing in this class restricts its allowed
        ''' values.
        ''' </summary>
        Private xMLEscapingField As String
        
        Private validateField As String
        
        ''' <summary>
        ''' Holds the single Shared request object, separate from the Request array. Its own fields
        ''' are serialized through ItemSearchRequest's mapping, not here.
        ''' </summary>
        Private sharedField As ItemSearchRequest
        
        Private requestField() As ItemSearchRequest
        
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
        Public Property XMLEscaping() As String
            Get
                Return Me.xMLEscapingField
            End Get
            Set
                Me.xMLEscapingField = value
                Me.RaisePropertyChanged("XMLEscaping")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' Shared is a VB keyword, so the brackets escape it. The XML element name is still Shared,
        ''' taken from the property name, and the change notification uses the unbracketed name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As ItemSearchRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Without XmlArray, each entry is written as a repeated Request element directly under
        ''' ItemSearch, with no wrapper. For example, two requests produce two sibling Request
        ''' elements after Shared, because of Order 7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As ItemSearchRequest()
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemSearchResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the echo of the request that the response carries; its contents are defined by the
        ''' OperationRequest type.
        ''' </summary>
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
        ''' Each Items element that appears directly under the response becomes one entry, in
        ''' document order. If none appear, the property stays Nothing, so check for it before
        ''' indexing.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Items
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the per-batch Request block at Order 0, so it must come first inside an Items
        ''' element when written.
        ''' </summary>
        Private requestField As Request
        
        ''' <summary>
        ''' Present only when the response includes a CorrectedQuery element; otherwise Nothing.
        ''' SearchResultsMapSearchIndex carries its own separate CorrectedQuery for each index.
        ''' </summary>
        Private correctedQueryField As CorrectedQuery
        
        Private qidField As String
        
        Private engineQueryField As String
        
        Private totalResultsField As String
        
        Private totalPagesField As String
        
        Private searchResultsMapField() As SearchResultsMapSearchIndex
        
        Private itemField() As Item
        
        Private searchBinSetsField() As SearchBinSet
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CorrectedQuery() As CorrectedQuery
            Get
                Return Me.correctedQueryField
            End Get
            Set
                Me.correctedQueryField = value
                Me.RaisePropertyChanged("CorrectedQuery")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Qid() As String
            Get
                Return Me.qidField
            End Get
            Set
                Me.qidField = value
                Me.RaisePropertyChanged("Qid")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EngineQuery() As String
            Get
                Return Me.engineQueryField
            End Get
            Set
                Me.engineQueryField = value
                Me.RaisePropertyChanged("EngineQuery")
            End Set
        End Property
        
        ''' <summary>
        ''' The schema type nonNegativeInteger is recorded, but the value is held as a string. For
        ''' example, an element containing 1250 yields "1250", and callers must parse it before
        ''' doing any arithmetic.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=4)>  _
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
        ''' Kept as a string in the same way as TotalResults. For example, "25" must be parsed
        ''' before it can be compared with a page number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=5)>  _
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
        ''' Each SearchIndex child inside the SearchResultsMap wrapper becomes one
        ''' SearchResultsMapSearchIndex. IsNullable:=false drops null entries when writing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("SearchIndex", IsNullable:=false), _
         System.Xml.Serialization.XmlArrayAttribute(Order:=6)> _
        Public Property SearchResultsMap() As SearchResultsMapSearchIndex()
            Get
                Return Me.searchResultsMapField
            End Get
            Set
                Me.searchResultsMapField = value
                Me.RaisePropertyChanged("SearchResultsMap")
            End Set
        End Property
        
        ''' <summary>
        ''' Item elements repeat directly inside Items with no wrapper. For example, ten Item
        ''' siblings give a ten-element array, and a batch with no items leaves the property as
        ''' Nothing rather than an empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Item", Order:=7)>  _
        Public Property Item() As Item()
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
                Me.RaisePropertyChanged("Item")
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike Item, this list is wrapped: a single SearchBinSets element holds the SearchBinSet
        ''' children, and it must follow the Item elements because of Order 8.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=8), _
         System.Xml.Serialization.XmlArrayItemAttribute("SearchBinSet", IsNullable:=false)> _
        Public Property SearchBinSets() As SearchBinSet()
            Get
                Return Me.searchBinSetsField
            End Get
            Set
                Me.searchBinSetsField = value
                Me.RaisePropertyChanged("SearchBinSets")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CorrectedQuery
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private keywordsField As String
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Keywords() As String
            Get
                Return Me.keywordsField
            End Get
            Set
                Me.keywordsField = value
                Me.RaisePropertyChanged("Keywords")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("Message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SearchResultsMapSearchIndex
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Identifies which search index this map entry describes; the other counts and the ASIN
        ''' list in this object apply to that index only.
        ''' </summary>
        Private indexNameField As String
        
        Private resultsField As String
        
        Private pagesField As String
        
        Private correctedQueryField As CorrectedQuery
        
        Private relevanceRankField As String
        
        Private aSINField() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IndexName() As String
            Get
                Return Me.indexNameField
            End Get
            Set
                Me.indexNameField = value
                Me.RaisePropertyChanged("IndexName")
            End Set
        End Property
        
        ''' <summary>
        ''' Per-index result count, held as text with the nonNegativeInteger schema type. For
        ''' example, "0" means this index contributed no results, and callers must parse it before
        ''' comparing it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property Results() As String
            Get
                Return Me.resultsField
            End Get
            Set
                Me.resultsField = value
                Me.RaisePropertyChanged("Results")
            End Set
        End Property
        
        ''' <summary>
        ''' Page count for this index only, stored as a string with the same parsing duty as
        ''' Results.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=2)>  _
        Public Property Pages() As String
            Get
                Return Me.pagesField
            End Get
            Set
                Me.pagesField = value
                Me.RaisePropertyChanged("Pages")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CorrectedQuery() As CorrectedQuery
            Get
                Return Me.correctedQueryField
            End Get
            Set
                Me.correctedQueryField = value
                Me.RaisePropertyChanged("CorrectedQuery")
            End Set
        End Property
        
        ''' <summary>
        ''' The positiveInteger schema type means the XML value is expected to start at 1, but the
        ''' property holds text and nothing here checks that range.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=4)>  _
        Public Property RelevanceRank() As String
            Get
                Return Me.relevanceRankField
            End Get
            Set
                Me.relevanceRankField = value
                Me.RaisePropertyChanged("RelevanceRank")
            End Set
        End Property
        
        ''' <summary>
        ''' ASIN elements repeat directly inside the SearchIndex element with no wrapper. For
        ''' example, three ASIN siblings produce a three-element array in document order, and
        ''' duplicates are kept.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ASIN", Order:=5)>  _
        Public Property ASIN() As String()
            Get
                Return Me.aSINField
            End Get
            Set
                Me.aSINField = value
                Me.RaisePropertyChanged("ASIN")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Matches the notification helper in the other classes: it reports only the property name,
        ''' and it is a no-op when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
