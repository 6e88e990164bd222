' Defines the XML-serializable request and response classes for two web service operations, a tag
' lookup and a vehicle search, along with the message contracts that carry the tag lookup in a
' service call. Each request class holds common identification strings, one optional Shared item
' and a repeated list of Request items. Each response class holds an OperationRequest followed by
' repeated result elements. The vehicle result is a nested tree: years contain makes, makes
' contain models, models contain trims, and each trim holds one object with ten option lists.
' Every property setter stores its value and then raises PropertyChanged with the property's own
' name. Element names, namespaces and sequence all come from the serialization attributes, so
' renaming a property or changing an Order changes what goes over the wire.
Imports System.ServiceModel


Namespace Amazon.ECS
    
    ''' <summary>
    ''' These attributes map TagLookup to an anonymous schema type in the service namespace, so
    ''' XmlSerializer reads and writes it as the content of the TagLookup element rather than as a
    ''' separately named type. DebuggerStepThrough makes the debugger step over its accessors, and
    ''' DesignerCategory("code") keeps design tools from opening it in a designer view.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TagLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each backing field is changed only through its property, so every change passes through
        ''' RaisePropertyChanged. Assigning a field directly inside the class would skip the
        ''' notification.
        ''' </summary>
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        Private sharedField As TagLookupRequest
        
        Private requestField() As TagLookupRequest
        
        ''' <summary>
        ''' Order values 0 to 7 fix the sequence in which XmlSerializer writes these elements. Once
        ''' any member carries an Order, every serialized member of the class must have one, so a
        ''' new property needs its own Order value or building the serializer fails with an
        ''' InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                Return Me.marketplaceDomainField
            End Get
            Set
                ' There is no comparison with the old value, so PropertyChanged fires on every
                ' assignment, even when the same string is assigned again.
                Me.marketplaceDomainField = value
                Me.RaisePropertyChanged("MarketplaceDomain")
            End Set
        End Property
        
        ''' <summary>
        ''' Held and serialized as an ordinary string element at position 1; nothing in this class
        ''' checks or transforms it.
        ''' </summary>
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
        ''' Shared is a single optional element written before the Request list; when it is Nothing,
        ''' XmlSerializer omits the element. The brackets are needed because Shared is a Visual
        ''' Basic keyword, but the element name and the change notification both use the plain text
        ''' Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As TagLookupRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' With XmlElementAttribute on an array, each item becomes its own Request element placed
        ''' directly after Shared, with no wrapper. For example, a three-item array writes three
        ''' sibling Request elements, while an empty array or Nothing writes none. Only replacing
        ''' the whole array raises PropertyChanged; changing one slot of the stored array does not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As TagLookupRequest()
            Get
                Return Me.requestField
            End Get
            Set
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        ''' <summary>
        ''' Raising this event with no subscribers does nothing, so setters still work when nothing
        ''' is listening.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each class in this file declares its own copy of this event and method and inherits only
        ''' from Object, so any change to how notifications are raised must be repeated in every
        ''' class. The string passed is the only thing that tells listeners which property changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the reply body for the tag lookup: one OperationRequest element first, then any number
    ''' of Tags elements. It uses the same anonymous-type mapping and notification pattern as
    ''' TagLookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TagLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        ''' <summary>
        ''' Stores the array reference that was assigned, so whoever assigned it still shares the
        ''' same array.
        ''' </summary>
        Private tagsField() As Tags
        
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
        ''' Tags is a flat repeated element, like Request in TagLookup. A reply with two sibling
        ''' Tags elements after OperationRequest is read into a two-item array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Tags", Order:=1)>  _
        Public Property Tags() As Tags()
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
    ''' This message contract carries TagLookup as the input of a service call. IsWrapped:=false
    ''' means the message body holds the TagLookup element itself, with no extra operation-named
    ''' element around it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class TagLookupRequest1
        
        ''' <summary>
        ''' The body element takes its name from this field, TagLookup, and its namespace from this
        ''' attribute. It is the only body member, so Order 0 simply places it first.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public TagLookup As TagLookup
        
        ''' <summary>
        ''' The parameterless constructor lets an instance be created empty and filled later;
        ''' TagLookup stays Nothing until it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter has the same name as the field, so Me. is required to reach the field;
        ''' without it, the assignment would write the parameter to itself and leave the field
        ''' Nothing. The reference is stored as given, so later edits to that TagLookup object
        ''' appear in this message.
        ''' </summary>
        Public Sub New(ByVal TagLookup As TagLookup)
            MyBase.New
            Me.TagLookup = TagLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' This message contract carries the reply of the tag lookup call. Because IsWrapped:=false,
    ''' the TagLookupResponse element in the body maps straight onto the field below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class TagLookupResponse1
        
        ''' <summary>
        ''' Field name and namespace together must match the reply's body element for it to be read
        ''' into this field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public TagLookupResponse As TagLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' As in TagLookupRequest1, Me. separates the field from the parameter of the same name,
        ''' and the reference is stored without copying.
        ''' </summary>
        Public Sub New(ByVal TagLookupResponse As TagLookupResponse)
            MyBase.New
            Me.TagLookupResponse = TagLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request side of the vehicle search. Its eight members use the same element names and Order
    ''' values 0 to 7 as TagLookup; only the item type of Shared and Request differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleSearch
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' Single optional element written at Order 6, ahead of the repeated Request list.
        ''' </summary>
        Private sharedField As VehicleSearchRequest
        
        Private requestField() As VehicleSearchRequest
        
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
        ''' Same keyword bracketing and omission of the element when it is Nothing as
        ''' TagLookup.Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As VehicleSearchRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' Flat repeated Request elements with no wrapper; an array of two writes two sibling
        ''' Request elements after Shared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As VehicleSearchRequest()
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
    ''' Reply for the vehicle search: OperationRequest first, then repeated VehicleYears elements.
    ''' Each VehicleYears element roots the year, make, model and trim tree.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleSearchResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        Private vehicleYearsField() As VehicleYears
        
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
        ''' Flat repetition: each array item is a VehicleYears element directly under the response,
        ''' not inside a wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VehicleYears", Order:=1)>  _
        Public Property VehicleYears() As VehicleYears()
            Get
                Return Me.vehicleYearsField
            End Get
            Set
                Me.vehicleYearsField = value
                Me.RaisePropertyChanged("VehicleYears")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs one Request element with a flat list of VehicleYear elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleYears
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Typed as Request rather than as the VehicleSearchRequest used on the input side; it is
        ''' written first, at Order 0.
        ''' </summary>
        Private requestField As Request
        
        Private vehicleYearField() As VehicleYear
        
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
        ''' VehicleYear items repeat directly after Request with no wrapper, unlike the wrapped
        ''' lists in the deeper levels.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VehicleYear", Order:=1)>  _
        Public Property VehicleYear() As VehicleYear()
            Get
                Return Me.vehicleYearField
            End Get
            Set
                Me.vehicleYearField = value
                Me.RaisePropertyChanged("VehicleYear")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One year in the vehicle tree. It holds the year as text, a validity flag as text, and a
    ''' wrapped list of makes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleYear
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private yearField As String
        
        Private isValidField As String
        
        Private vehicleMakesField() As VehicleMake
        
        ''' <summary>
        ''' DataType nonNegativeInteger describes the schema type, but the value stays a String, so
        ''' callers must parse it before doing arithmetic or numeric comparisons. For example, Year
        ''' elements of 9 and 12 arrive as the strings "9" and "12", and a string sort puts "12"
        ''' before "9".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property Year() As String
            Get
                Return Me.yearField
            End Get
            Set
                Me.yearField = value
                Me.RaisePropertyChanged("Year")
            End Set
        End Property
        
        ''' <summary>
        ''' IsValid is text, not Boolean, so a check must compare strings. VehicleMake, VehicleModel
        ''' and VehicleTrim follow the same pattern.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IsValid() As String
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
                Me.RaisePropertyChanged("IsValid")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArray combined with XmlArrayItem nests the items inside a wrapper element, so two
        ''' makes are written as one VehicleMakes element containing two VehicleMake children. With
        ''' IsNullable:=false, a Nothing slot in the array is skipped rather than written as a nil
        ''' element. An empty array writes an empty wrapper, while Nothing omits the wrapper
        ''' entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleMake", IsNullable:=false)>  _
        Public Property VehicleMakes() As VehicleMake()
            Get
                Return Me.vehicleMakesField
            End Get
            Set
                Me.vehicleMakesField = value
                Me.RaisePropertyChanged("VehicleMakes")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One make within a year: its name, an id kept as numeric text, a validity string, and a
    ''' wrapped list of models. VehicleModel and VehicleTrim repeat this shape one level further
    ''' down.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleMake
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private makeNameField As String
        
        Private makeIdField As String
        
        Private isValidField As String
        
        Private vehicleModelsField() As VehicleModel
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MakeName() As String
            Get
                Return Me.makeNameField
            End Get
            Set
                Me.makeNameField = value
                Me.RaisePropertyChanged("MakeName")
            End Set
        End Property
        
        ''' <summary>
        ''' Schema type nonNegativeInteger, but held as a String; parse it before using it as a
        ''' number, as with Year.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property MakeId() As String
            Get
                Return Me.makeIdField
            End Get
            Set
                Me.makeIdField = value
                Me.RaisePropertyChanged("MakeId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property IsValid() As String
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
                Me.RaisePropertyChanged("IsValid")
            End Set
        End Property
        
        ''' <summary>
        ''' The VehicleModels wrapper holds VehicleModel children and follows the same empty,
        ''' Nothing and null-item rules as VehicleMakes.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleModel", IsNullable:=false)>  _
        Public Property VehicleModels() As VehicleModel()
            Get
                Return Me.vehicleModelsField
            End Get
            Set
                Me.vehicleModelsField = value
                Me.RaisePropertyChanged("VehicleModels")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One model within a make: name, text id, validity string, and a wrapped list of trims.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleModel
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private modelNameField As String
        
        Private modelIdField As String
        
        Private isValidField As String
        
        Private vehicleTrimsField() As VehicleTrim
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ModelName() As String
            Get
                Return Me.modelNameField
            End Get
            Set
                Me.modelNameField = value
                Me.RaisePropertyChanged("ModelName")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as text despite the nonNegativeInteger schema type, so a value such as "07" keeps
        ''' its leading zero until parsed.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property ModelId() As String
            Get
                Return Me.modelIdField
            End Get
            Set
                Me.modelIdField = value
                Me.RaisePropertyChanged("ModelId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property IsValid() As String
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
                Me.RaisePropertyChanged("IsValid")
            End Set
        End Property
        
        ''' <summary>
        ''' Two trims serialize as a single VehicleTrims element containing two VehicleTrim
        ''' children; a Nothing array omits the wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleTrim", IsNullable:=false)>  _
        Public Property VehicleTrims() As VehicleTrim()
            Get
                Return Me.vehicleTrimsField
            End Get
            Set
                Me.vehicleTrimsField = value
                Me.RaisePropertyChanged("VehicleTrims")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Last level of the year, make, model and trim chain. Unlike the levels above, its child is
    ''' one VehicleOptions object rather than an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleTrim
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private trimNameField As String
        
        Private trimIdField As String
        
        Private isValidField As String
        
        ''' <summary>
        ''' A single reference, not a list, so each trim carries at most one set of option lists.
        ''' </summary>
        Private vehicleOptionsField As VehicleOptions
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TrimName() As String
            Get
                Return Me.trimNameField
            End Get
            Set
                Me.trimNameField = value
                Me.RaisePropertyChanged("TrimName")
            End Set
        End Property
        
        ''' <summary>
        ''' Numeric text like the other ids; parse it before using it as a number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property TrimId() As String
            Get
                Return Me.trimIdField
            End Get
            Set
                Me.trimIdField = value
                Me.RaisePropertyChanged("TrimId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property IsValid() As String
            Get
                Return Me.isValidField
            End Get
            Set
                Me.isValidField = value
                Me.RaisePropertyChanged("IsValid")
            End Set
        End Property
        
        ''' <summary>
        ''' Plain XmlElement on a single object: a VehicleOptions element is written when the value
        ''' is set and omitted when it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property VehicleOptions() As VehicleOptions
            Get
                Return Me.vehicleOptionsField
            End Get
            Set
                Me.vehicleOptionsField = value
                Me.RaisePropertyChanged("VehicleOptions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds ten independent option lists, each in its own wrapper element at Orders 0 to 9. Each
    ''' list can be present, empty or absent regardless of the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleOptions
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each field stores only the array reference that was assigned; the items themselves are
        ''' types whose members are not part of this code.
        ''' </summary>
        Private vehicleBedOptionsField() As VehicleBed
        
        Private vehicleBodyStyleOptionsField() As VehicleBodyStyle
        
        Private vehicleBrakesOptionsField() As VehicleBrakes
        
        Private vehicleDriveTypeOptionsField() As VehicleDriveType
        
        Private vehicleEngineOptionsField() As VehicleEngine
        
        Private vehicleMfrBodyCodeOptionsField() As VehicleMfrBodyCode
        
        Private vehicleSpringTypesOptionsField() As VehicleSpringTypes
        
        Private vehicleSteeringOptionsField() As VehicleSteering
        
        Private vehicleTransmissionOptionsField() As VehicleTransmission
        
        Private vehicleWheelbaseOptionsField() As VehicleWheelbase
        
        ''' <summary>
        ''' The wrapper name comes from the property name and the item name from XmlArrayItem. For
        ''' example, two bed options are written as a VehicleBedOptions element containing two
        ''' VehicleBed children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleBed", IsNullable:=false)>  _
        Public Property VehicleBedOptions() As VehicleBed()
            Get
                Return Me.vehicleBedOptionsField
            End Get
            Set
                Me.vehicleBedOptionsField = value
                Me.RaisePropertyChanged("VehicleBedOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleBodyStyle", IsNullable:=false)>  _
        Public Property VehicleBodyStyleOptions() As VehicleBodyStyle()
            Get
                Return Me.vehicleBodyStyleOptionsField
            End Get
            Set
                Me.vehicleBodyStyleOptionsField = value
                Me.RaisePropertyChanged("VehicleBodyStyleOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleBrakes", IsNullable:=false)>  _
        Public Property VehicleBrakesOptions() As VehicleBrakes()
            Get
                Return Me.vehicleBrakesOptionsField
            End Get
            Set
                Me.vehicleBrakesOptionsField = value
                Me.RaisePropertyChanged("VehicleBrakesOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleDriveType", IsNullable:=false)>  _
        Public Property VehicleDriveTypeOptions() As VehicleDriveType()
            Get
                Return Me.vehicleDriveTypeOptionsField
            End Get
            Set
                Me.vehicleDriveTypeOptionsField = value
                Me.RaisePropertyChanged("VehicleDriveTypeOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleEngine", IsNullable:=false)>  _
        Public Property VehicleEngineOptions() As VehicleEngine()
            Get
                Return Me.vehicleEngineOptionsField
            End Get
            Set
                Me.vehicleEngineOptionsField = value
                Me.RaisePropertyChanged("VehicleEngineOptions")
            End Set
        End Property
        
        ''' <summary>
        ''' As in every wrapped list here, setting this to an empty array writes an empty
        ''' VehicleMfrBodyCodeOptions element, while Nothing writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleMfrBodyCode", IsNullable:=false)>  _
        Public Property VehicleMfrBodyCodeOptions() As VehicleMfrBodyCode()
            Get
                Return Me.vehicleMfrBodyCodeOptionsField
            End Get
            Set
                Me.vehicleMfrBodyCodeOptionsField = value
                Me.RaisePropertyChanged("VehicleMfrBodyCodeOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleSpringTypes", IsNullable:=false)>  _
        Public Property VehicleSpringTypesOptions() As VehicleSpringTypes()
            Get
                Return Me.vehicleSpringTypesOptionsField
            End Get
            Set
                Me.vehicleSpringTypesOptionsField = value
                Me.RaisePropertyChanged("VehicleSpringTypesOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=7),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleSteering", IsNullable:=false)>  _
        Public Property VehicleSteeringOptions() As VehicleSteering()
            Get
                Return Me.vehicleSteeringOptionsField
            End Get
            Set
                Me.vehicleSteeringOptionsField = value
                Me.RaisePropertyChanged("VehicleSteeringOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=8),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleTransmission", IsNullable:=false)>  _
        Public Property VehicleTransmissionOptions() As VehicleTransmission()
            Get
                Return Me.vehicleTransmissionOptionsField
            End Get
            Set
                Me.vehicleTransmissionOptionsField = value
                Me.RaisePropertyChanged("VehicleTransmissionOptions")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 9 is the last position. A new option list needs its own Order value, because every
        ''' serialized member of the class must have one once any member does.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=9),  _
         System.Xml.Serialization.XmlArrayItemAttribute("VehicleWheelbase", IsNullable:=false)>  _
        Public Property VehicleWheelbaseOptions() As VehicleWheelbase()
            Get
                Return Me.vehicleWheelbaseOptionsField
            End Get
            Set
                Me.vehicleWheelbaseOptionsField = value
                Me.RaisePropertyChanged("VehicleWheelbaseOptions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called only from this class's setters; PropertyChanged fires after the field has been
        ''' updated, so a handler that reads the property sees the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
