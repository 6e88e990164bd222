' Defines the XML data types and SOAP message wrappers for three kinds of call: seller-listing
' search, seller-listing lookup and transaction lookup, plus the shipment records used in
' transaction data. Each data class keeps one private field per element. Each property setter
' stores the value and then raises PropertyChanged with the property's name, so bound views see
' every assignment. XmlElement and XmlArray Order values fix the element sequence that
' XmlSerializer writes and expects to read. Search and lookup requests carry account strings, one
' Shared block and a repeated Request list; their responses carry an OperationRequest and repeated
' SellerListings groups of SellerListing records.
Option Strict On
Option Explicit On


Namespace Amazon.ECS
    
    ''' <summary>
    ''' Holds one shipment: two text fields and two lists. It is an anonymous XML type, so it has no
    ''' schema type name of its own and is read and written only as the element that contains it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TransactionShipment
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for Condition. It is null until set, and a null string element is left out
        ''' of the XML, so an unset condition sends no Condition element at all.
        ''' </summary>
        Private conditionField As String
        
        Private deliveryMethodField As String
        
        ''' <summary>
        ''' Item identifiers for this shipment. They are serialized inside a ShipmentItems wrapper
        ''' element, with one TransactionItemId child per array entry, in array order.
        ''' </summary>
        Private shipmentItemsField() As String
        
        ''' <summary>
        ''' Packages in this shipment, each written as a Package child inside a Packages wrapper
        ''' element.
        ''' </summary>
        Private packagesField() As TransactionShipmentPackage
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Condition() As String
            Get
                Return Me.conditionField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' Condition inside PropertyChanged already sees the new value. There is no
                ' equality check, so assigning the same value again still raises the event.
                Me.conditionField = value
                Me.RaisePropertyChanged("Condition")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DeliveryMethod() As String
            Get
                Return Me.deliveryMethodField
            End Get
            Set
                Me.deliveryMethodField = value
                Me.RaisePropertyChanged("DeliveryMethod")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray gives a wrapper element named after the property, and XmlArrayItem names each
        ''' child. For example, {"A","B"} becomes ShipmentItems holding two TransactionItemId
        ''' elements. A null array writes no wrapper, while an empty array writes an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2), _
         System.Xml.Serialization.XmlArrayItemAttribute("TransactionItemId", IsNullable:=false)>  _
        Public Property ShipmentItems() As String()
            Get
                Return Me.shipmentItemsField
            End Get
            Set
                ' The array reference is stored as given, so changing its elements afterwards
                ' raises no PropertyChanged; only assigning a new array does.
                Me.shipmentItemsField = value
                Me.RaisePropertyChanged("ShipmentItems")
            End Set
        End Property
        
        ''' <summary>
        ''' Same wrapper-and-items layout as ShipmentItems, at position 3. IsNullable false on the
        ''' items means null entries are not written with an xsi:nil marker.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3), _
         System.Xml.Serialization.XmlArrayItemAttribute("Package", IsNullable:=false)>  _
        Public Property Packages() As TransactionShipmentPackage()
            Get
                Return Me.packagesField
            End Get
            Set
                Me.packagesField = value
                Me.RaisePropertyChanged("Packages")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers, typically data-binding code, are told the name of each property as it is
        ''' set.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every setter in this class. The string passed must match the property name
        ''' exactly, or listeners keyed on that name miss the change. Because it is Protected, a
        ''' subclass can raise the event for its own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setting properties on an
            ' unobserved instance costs only the event-args allocation.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One physical package of a shipment, with a tracking number followed by a carrier name. It
    ''' appears only as a Package item inside TransactionShipment.Packages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TransactionShipmentPackage
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private trackingNumberField As String
        
        Private carrierNameField As String
        
        ''' <summary>
        ''' Order 0 puts TrackingNumber before CarrierName. A reader that expects this sequence will
        ''' not bind elements that arrive in a different order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                ' The value is stored as plain text with no format check, so any string the caller
                ' supplies is serialized unchanged.
                Me.trackingNumberField = value
                Me.RaisePropertyChanged("TrackingNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CarrierName() As String
            Get
                Return Me.carrierNameField
            End Get
            Set
                Me.carrierNameField = value
                Me.RaisePropertyChanged("CarrierName")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification helper as in the other data classes. Each class declares its own copy
        ''' because they share no base class beyond Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' SOAP message contract for the transaction lookup call. IsWrapped false places the
    ''' TransactionLookup payload directly in the SOAP body, with no extra element named after the
    ''' operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class TransactionLookupRequest1
        
        ''' <summary>
        ''' The single body part. It is a public field rather than a property; MessageBodyMember
        ''' accepts both, and the namespace here must match the one the service expects for the
        ''' payload element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public TransactionLookup As TransactionLookup
        
        ''' <summary>
        ''' Parameterless constructor for the message infrastructure, which builds the instance
        ''' first and fills the field afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor that wraps an existing payload in one step. A null argument
        ''' leaves the body part null.
        ''' </summary>
        Public Sub New(ByVal TransactionLookup As TransactionLookup)
            MyBase.New
            Me.TransactionLookup = TransactionLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the reply to the transaction lookup call. The unwrapped
    ''' TransactionLookupResponse element is read straight from the SOAP body into the single field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class TransactionLookupResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public TransactionLookupResponse As TransactionLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds a response wrapper around an existing payload, which is useful when constructing
        ''' replies in tests or on a service side.
        ''' </summary>
        Public Sub New(ByVal TransactionLookupResponse As TransactionLookupResponse)
            MyBase.New
            Me.TransactionLookupResponse = TransactionLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request payload for a seller-listing search. The account and option strings come first, then
    ''' one optional Shared block, then any number of Request blocks, all of type
    ''' SellerListingSearchRequest.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082")>  _
    Public Class SellerListingSearch
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        ''' <summary>
        ''' The account key identifier is held and serialized as plain element text; this class does
        ''' not transform or hide it.
        ''' </summary>
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        ''' <summary>
        ''' Validate is kept as a string rather than a Boolean, so whatever text is assigned is sent
        ''' verbatim, and null omits the element.
        ''' </summary>
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Single SellerListingSearchRequest written at Order 6. It has the same type as the
        ''' entries of the Request array, so the same set of fields can appear in either place.
        ''' </summary>
        Private sharedField As SellerListingSearchRequest
        
        Private requestField() As SellerListingSearchRequest
        
        ''' <summary>
        ''' Order 0 makes MarketplaceDomain the first child element, and the following properties
        ''' count up to Order 7 with no gaps.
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
        Public Property [Shared]() As SellerListingSearchRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array, unlike XmlArray, writes each entry as a sibling Request element
        ''' with no wrapper. For example, a two-entry array gives two consecutive Request elements
        ''' after Shared, and a null or empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As SellerListingSearchRequest()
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
    ''' Reply payload for a seller-listing search: an OperationRequest element first, then zero or
    ''' more SellerListings groups.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SellerListingSearchResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Repeated SellerListings elements with no wrapper. The class has the same shape as
        ''' SellerListingLookupResponse, so code that walks the listing groups can handle both
        ''' replies.
        ''' </summary>
        Private sellerListingsField() As SellerListings
        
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
        ''' The element name given here matches the property name. A single reply can hold several
        ''' groups, so callers should loop over the array rather than read only the first entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SellerListings", Order:=1)>  _
        Public Property SellerListings() As SellerListings()
            Get
                Return Me.sellerListingsField
            End Get
            Set
                Me.sellerListingsField = value
                Me.RaisePropertyChanged("SellerListings")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One group of listing results. It holds a Request element, counts of results and pages, and
    ''' the SellerListing records themselves, in that element order.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SellerListings
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Request is a separate type from the SellerListingSearchRequest and
        ''' SellerListingLookupRequest used in the request payloads.
        ''' </summary>
        Private requestField As Request
        
        Private totalResultsField As String
        
        Private totalPagesField As String
        
        Private sellerListingField() As SellerListing
        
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
        ''' The schema type is nonNegativeInteger, but the value is kept as a String. The property
        ''' neither parses nor range-checks it, so callers must convert it themselves; for example,
        ''' "25" needs Integer.Parse to become 25.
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
        ''' Same string-held count as TotalResults. Convert it before using it in any comparison,
        ''' because string order puts "10" before "9".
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
        ''' Each listing is a sibling SellerListing element with no wrapper. The array length is
        ''' what was received and need not equal TotalResults.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SellerListing", Order:=3)>  _
        Public Property SellerListing() As SellerListing()
            Get
                Return Me.sellerListingField
            End Get
            Set
                Me.sellerListingField = value
                Me.RaisePropertyChanged("SellerListing")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One listing record with seventeen serialized elements at Order 0 to 16. The two Boolean
    ''' shipping flags each have a paired Specified flag, so "absent" can be told apart from
    ''' "false".
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SellerListing
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private exchangeIdField As String
        
        Private listingIdField As String
        
        Private aSINField As String
        
        Private sKUField As String
        
        Private uPCField As String
        
        Private eANField As String
        
        ''' <summary>
        ''' A plain Boolean cannot be null, so its default of False looks the same as a missing
        ''' value. willShipExpeditedFieldSpecified records whether the element was actually present.
        ''' </summary>
        Private willShipExpeditedField As Boolean
        
        ''' <summary>
        ''' XmlSerializer pairs this flag with WillShipExpedited by the name pattern Property plus
        ''' Specified. It writes the element only when the flag is True, and it sets the flag to
        ''' True when the element is read.
        ''' </summary>
        Private willShipExpeditedFieldSpecified As Boolean
        
        Private willShipInternationalField As Boolean
        
        Private willShipInternationalFieldSpecified As Boolean
        
        Private titleField As String
        
        ''' <summary>
        ''' A nested object written as a child element; when the field is null, the Price element is
        ''' omitted.
        ''' </summary>
        Private priceField As Price
        
        ''' <summary>
        ''' Dates are kept as raw text, not DateTime, so their format is whatever the XML carried
        ''' and callers must parse it themselves.
        ''' </summary>
        Private startDateField As String
        
        Private endDateField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' Quantity is text as well, so numeric use needs an explicit conversion.
        ''' </summary>
        Private quantityField As String
        
        Private conditionField As String
        
        Private subConditionField As String
        
        Private sellerField As Seller
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ExchangeId() As String
            Get
                Return Me.exchangeIdField
            End Get
            Set
                Me.exchangeIdField = value
                Me.RaisePropertyChanged("ExchangeId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ListingId() As String
            Get
                Return Me.listingIdField
            End Get
            Set
                Me.listingIdField = value
                Me.RaisePropertyChanged("ListingId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ASIN() As String
            Get
                Return Me.aSINField
            End Get
            Set
                Me.aSINField = value
                Me.RaisePropertyChanged("ASIN")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SKU() As String
            Get
                Return Me.sKUField
            End Get
            Set
                Me.sKUField = value
                Me.RaisePropertyChanged("SKU")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UPC() As String
            Get
                Return Me.uPCField
            End Get
            Set
                Me.uPCField = value
                Me.RaisePropertyChanged("UPC")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property EAN() As String
            Get
                Return Me.eANField
            End Get
            Set
                Me.eANField = value
                Me.RaisePropertyChanged("EAN")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting only this property to True does not send it: WillShipExpeditedSpecified must
        ''' also be True, otherwise the element is silently left out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property WillShipExpedited() As Boolean
            Get
                Return Me.willShipExpeditedField
            End Get
            Set
                Me.willShipExpeditedField = value
                Me.RaisePropertyChanged("WillShipExpedited")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer finds it only through its
        ''' name, so renaming either this property or WillShipExpedited breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WillShipExpeditedSpecified() As Boolean
            Get
                Return Me.willShipExpeditedFieldSpecified
            End Get
            Set
                Me.willShipExpeditedFieldSpecified = value
                Me.RaisePropertyChanged("WillShipExpeditedSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Same present-or-absent pairing as WillShipExpedited, with WillShipInternationalSpecified
        ''' as its partner flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property WillShipInternational() As Boolean
            Get
                Return Me.willShipInternationalField
            End Get
            Set
                Me.willShipInternationalField = value
                Me.RaisePropertyChanged("WillShipInternational")
            End Set
        End Property
        
        ''' <summary>
        ''' After deserialization, a False value here means the element was missing, so
        ''' WillShipInternational then holds only the default False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WillShipInternationalSpecified() As Boolean
            Get
                Return Me.willShipInternationalFieldSpecified
            End Get
            Set
                Me.willShipInternationalFieldSpecified = value
                Me.RaisePropertyChanged("WillShipInternationalSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Price() As Price
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property StartDate() As String
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
                Me.RaisePropertyChanged("StartDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property EndDate() As String
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
                Me.RaisePropertyChanged("EndDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Condition and SubCondition are independent strings; nothing here checks that they form a
        ''' valid pair.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property Condition() As String
            Get
                Return Me.conditionField
            End Get
            Set
                Me.conditionField = value
                Me.RaisePropertyChanged("Condition")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property SubCondition() As String
            Get
                Return Me.subConditionField
            End Get
            Set
                Me.subConditionField = value
                Me.RaisePropertyChanged("SubCondition")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element, at Order 16. When the field is null, no Seller element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property Seller() As Seller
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
        ''' Raised after every setter, including the two Specified setters, so listeners are told
        ''' about changes to those flags as well.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract that carries a SellerListingSearch as the sole SOAP body element
    ''' for the search call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SellerListingSearchRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SellerListingSearch As SellerListingSearch
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps a filled-in search payload for sending; the payload object is stored as given.
        ''' </summary>
        Public Sub New(ByVal SellerListingSearch As SellerListingSearch)
            MyBase.New
            Me.SellerListingSearch = SellerListingSearch
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract that receives the search reply. The reply's
    ''' SellerListingSearchResponse element is mapped into the single public field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SellerListingSearchResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SellerListingSearchResponse As SellerListingSearchResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SellerListingSearchResponse As SellerListingSearchResponse)
            MyBase.New
            Me.SellerListingSearchResponse = SellerListingSearchResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request payload for a seller-listing lookup. It has the same element layout and ordering as
    ''' SellerListingSearch, but Shared and Request are typed SellerListingLookupRequest.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082")>  _
    Public Class SellerListingLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' One optional lookup block at Order 6, of the same type as each Request entry that
        ''' follows it.
        ''' </summary>
        Private sharedField As SellerListingLookupRequest
        
        ''' <summary>
        ''' Zero or more lookup blocks, each serialized as its own Request element after Shared.
        ''' </summary>
        Private requestField() As SellerListingLookupRequest
        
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
        ''' Escaped keyword property, as in SellerListingSearch; the element and event name are both
        ''' Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As SellerListingLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated Request elements with no wrapper. A null array sends no Request elements,
        ''' leaving only the Shared block, if one was set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As SellerListingLookupRequest()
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
    ''' Reply payload for a seller-listing lookup. It uses the same OperationRequest and
    ''' SellerListings layout as the search reply.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082")>  _
    Public Class SellerListingLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        Private sellerListingsField() As SellerListings
        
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
        ''' Each entry becomes its own SellerListings element. A reply with no such elements gives
        ''' callers a null or empty array to check before indexing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SellerListings", Order:=1)>  _
        Public Property SellerListings() As SellerListings()
            Get
                Return Me.sellerListingsField
            End Get
            Set
                Me.sellerListingsField = value
                Me.RaisePropertyChanged("SellerListings")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract carrying a SellerListingLookup as the only SOAP body element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SellerListingLookupRequest1
        
        ''' <summary>
        ''' Payload field whose namespace must match the service's element namespace for the body to
        ''' be recognised.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SellerListingLookup As SellerListingLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SellerListingLookup As SellerListingLookup)
            MyBase.New
            Me.SellerListingLookup = SellerListingLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract for the lookup reply, holding the SellerListingLookupResponse
    ''' read from the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class SellerListingLookupResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public SellerListingLookupResponse As SellerListingLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing lookup reply; a null argument leaves the field null.
        ''' </summary>
        Public Sub New(ByVal SellerListingLookupResponse As SellerListingLookupResponse)
            MyBase.New
            Me.SellerListingLookupResponse = SellerListingLookupResponse
        End Sub
    End Class
End Namespace
