' Defines the XML-serializable data classes for a vehicle search and vehicle part search service,
' bound to one fixed XML namespace. Ten small classes each pair a name string with an id string,
' and XmlSerializer writes the name element first and then the id element. Every property setter
' stores its value first and then raises PropertyChanged with the property's own name, so
' observers are told of each assignment, even one that does not change the value.
' VehicleSearchRequest1 and VehicleSearchResponse1 are unwrapped WCF message contracts that each
' carry one body object. VehiclePartSearch holds request settings plus one separate
' VehiclePartSearchRequest and an array of them, and VehiclePartSearchResponse holds an
' OperationRequest and an array of VehicleParts.
Option Strict On
Option Explicit On

Imports UMP
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Amazon.ECS
    
    ''' <summary>
    ''' AnonymousType:=true tells XmlSerializer that this class maps to a type declared inline under
    ''' an element, so the type has no name of its own in the namespace. Its two elements are
    ''' BedName and then BedId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleBed
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until it is set or read from XML. XmlSerializer writes no BedName element
        ''' for a Nothing string, because the element is not marked nullable.
        ''' </summary>
        Private bedNameField As String
        
        ''' <summary>
        ''' Held as text even though the schema type is numeric, so whatever digits arrive are kept
        ''' unchanged, with no parsing or range check. For example, "0042" stays "0042" and is not
        ''' reduced to 42.
        ''' </summary>
        Private bedIdField As String
        
        ''' <summary>
        ''' Once one element member has an Order, XmlSerializer requires an Order on every element
        ''' member of the class. Order 0 here and Order 1 on BedId fix the element sequence both
        ''' when writing and when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BedName() As String
            Get
                Return Me.bedNameField
            End Get
            Set
                Me.bedNameField = value
                ' Raised only after the field has been assigned, so a handler that reads BedName
                ' inside the event sees the new value.
                Me.RaisePropertyChanged("BedName")
            End Set
        End Property
        
        ''' <summary>
        ''' nonNegativeInteger is one of the XML integer types that XmlSerializer accepts only on a
        ''' String member, because their range is unbounded. That is why BedId is a String and not
        ''' an Integer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property BedId() As String
            Get
                Return Me.bedIdField
            End Get
            Set
                Me.bedIdField = value
                Me.RaisePropertyChanged("BedId")
            End Set
        End Property
        
        ''' <summary>
        ''' Any handler attached here is called on every setter call of this class, and on every
        ''' element XmlSerializer reads, because deserialization goes through these setters.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' A VB RaiseEvent does nothing when no handler is attached, so this needs no check for
        ''' Nothing. The method is Protected, so a derived class can also signal a change by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            ' The string passed in must match the property name exactly, because binding code
            ' compares it with the property it is watching.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same name-then-id shape as VehicleBed. Only the element names BodyStyleName and BodyStyleId
    ''' differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleBodyStyle
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private bodyStyleNameField As String
        
        Private bodyStyleIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BodyStyleName() As String
            Get
                Return Me.bodyStyleNameField
            End Get
            Set
                Me.bodyStyleNameField = value
                Me.RaisePropertyChanged("BodyStyleName")
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String for the same nonNegativeInteger reason as BedId, so an empty or
        ''' non-numeric value is stored as it is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property BodyStyleId() As String
            Get
                Return Me.bodyStyleIdField
            End Get
            Set
                Me.bodyStyleIdField = value
                ' The literal "BodyStyleId" must be updated along with the property if the
                ' property is renamed, or observers will watch a name that no longer fires.
                Me.RaisePropertyChanged("BodyStyleId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Brakes counterpart of the name/id pair. BrakesName is written before BrakesId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleBrakes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private brakesNameField As String
        
        Private brakesIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property BrakesName() As String
            Get
                Return Me.brakesNameField
            End Get
            Set
                Me.brakesNameField = value
                Me.RaisePropertyChanged("BrakesName")
            End Set
        End Property
        
        ''' <summary>
        ''' The id text passes through unparsed, so numeric comparisons need an explicit conversion
        ''' at the call site.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property BrakesId() As String
            Get
                Return Me.brakesIdField
            End Get
            Set
                Me.brakesIdField = value
                Me.RaisePropertyChanged("BrakesId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Drive-type name/id pair. It uses the same notify-after-store setters as the other vehicle
    ''' attribute classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleDriveType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private driveTypeNameField As String
        
        Private driveTypeIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DriveTypeName() As String
            Get
                Return Me.driveTypeNameField
            End Get
            Set
                Me.driveTypeNameField = value
                Me.RaisePropertyChanged("DriveTypeName")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other ids, a value of Nothing leaves the DriveTypeId element out of the XML
        ''' entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property DriveTypeId() As String
            Get
                Return Me.driveTypeIdField
            End Get
            Set
                Me.driveTypeIdField = value
                Me.RaisePropertyChanged("DriveTypeId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Engine name/id pair. Element order is EngineName, then EngineId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleEngine
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private engineNameField As String
        
        Private engineIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EngineName() As String
            Get
                Return Me.engineNameField
            End Get
            Set
                Me.engineNameField = value
                Me.RaisePropertyChanged("EngineName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property EngineId() As String
            Get
                Return Me.engineIdField
            End Get
            Set
                ' Storing before notifying keeps the field and the event consistent for handlers
                ' that read EngineId back.
                Me.engineIdField = value
                Me.RaisePropertyChanged("EngineId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Manufacturer body code name/id pair, with MfrBodyCodeName written before MfrBodyCodeId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleMfrBodyCode
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private mfrBodyCodeNameField As String
        
        Private mfrBodyCodeIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MfrBodyCodeName() As String
            Get
                Return Me.mfrBodyCodeNameField
            End Get
            Set
                Me.mfrBodyCodeNameField = value
                Me.RaisePropertyChanged("MfrBodyCodeName")
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values 0 and 1 must stay unique within this class, or XmlSerializer rejects
        ''' the type when it builds its serializer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property MfrBodyCodeId() As String
            Get
                Return Me.mfrBodyCodeIdField
            End Get
            Set
                Me.mfrBodyCodeIdField = value
                Me.RaisePropertyChanged("MfrBodyCodeId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Spring types name/id pair. Even with the plural name, each instance holds exactly one name
    ''' and one id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleSpringTypes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private springTypesNameField As String
        
        Private springTypesIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SpringTypesName() As String
            Get
                Return Me.springTypesNameField
            End Get
            Set
                Me.springTypesNameField = value
                Me.RaisePropertyChanged("SpringTypesName")
            End Set
        End Property
        
        ''' <summary>
        ''' As with the other ids, a String value that is not a valid nonNegativeInteger can still
        ''' be assigned and will be written as it is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property SpringTypesId() As String
            Get
                Return Me.springTypesIdField
            End Get
            Set
                Me.springTypesIdField = value
                Me.RaisePropertyChanged("SpringTypesId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Steering name/id pair, with the element order SteeringName and then SteeringId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleSteering
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private steeringNameField As String
        
        Private steeringIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SteeringName() As String
            Get
                Return Me.steeringNameField
            End Get
            Set
                Me.steeringNameField = value
                Me.RaisePropertyChanged("SteeringName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property SteeringId() As String
            Get
                Return Me.steeringIdField
            End Get
            Set
                Me.steeringIdField = value
                Me.RaisePropertyChanged("SteeringId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Transmission name/id pair, with TransmissionName before TransmissionId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleTransmission
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private transmissionNameField As String
        
        Private transmissionIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TransmissionName() As String
            Get
                Return Me.transmissionNameField
            End Get
            Set
                Me.transmissionNameField = value
                Me.RaisePropertyChanged("TransmissionName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property TransmissionId() As String
            Get
                Return Me.transmissionIdField
            End Get
            Set
                Me.transmissionIdField = value
                Me.RaisePropertyChanged("TransmissionId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wheelbase name/id pair. It is the last of the ten classes that share this shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleWheelbase
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private wheelbaseNameField As String
        
        Private wheelbaseIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property WheelbaseName() As String
            Get
                Return Me.wheelbaseNameField
            End Get
            Set
                Me.wheelbaseNameField = value
                Me.RaisePropertyChanged("WheelbaseName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property WheelbaseId() As String
            Get
                Return Me.wheelbaseIdField
            End Get
            Set
                Me.wheelbaseIdField = value
                ' The event argument string matches the property name, so property-specific
                ' bindings on WheelbaseId react.
                Me.RaisePropertyChanged("WheelbaseId")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped:=false makes WCF place the VehicleSearch member directly in the message body, with
    ''' no extra wrapper element around it. The member is a public field, so assigning it raises no
    ''' change notification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute([IsWrapped]:=false)>  _
    Public Class VehicleSearchRequest1
        
        ''' <summary>
        ''' The namespace set here decides the namespace of the body element. Order 0 puts it first,
        ''' and it is the only body member.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public VehicleSearch As VehicleSearch
        
        ''' <summary>
        ''' A parameterless constructor lets WCF create the contract when reading a message.
        ''' VehicleSearch stays Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor that sets the single body member in one step.
        ''' </summary>
        Public Sub New(ByVal VehicleSearch As VehicleSearch)
            MyBase.New
            Me.VehicleSearch = VehicleSearch
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped response contract whose message body is the VehicleSearchResponse element itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute([IsWrapped]:=false)>  _
    Public Class VehicleSearchResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public VehicleSearchResponse As VehicleSearchResponse
        
        ''' <summary>
        ''' Used when WCF builds the object from an incoming message. The field is filled afterward.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal VehicleSearchResponse As VehicleSearchResponse)
            MyBase.New
            Me.VehicleSearchResponse = VehicleSearchResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request-side payload for a part search. Six string settings are written first, in Order 0
    ''' through 5, then Shared, then one Request element for each array item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehiclePartSearch
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private marketplaceDomainField As String
        
        ''' <summary>
        ''' Serialized as ordinary element text in the request body.
        ''' </summary>
        Private aWSAccessKeyIdField As String
        
        Private subscriptionIdField As String
        
        Private associateTagField As String
        
        ''' <summary>
        ''' Stored as free text. This class does not check it against any set of allowed values.
        ''' </summary>
        Private validateField As String
        
        Private xMLEscapingField As String
        
        ''' <summary>
        ''' A single VehiclePartSearchRequest kept apart from the requestField array and written
        ''' just before it.
        ''' </summary>
        Private sharedField As VehiclePartSearchRequest
        
        ''' <summary>
        ''' Nothing means no Request elements are written. An empty array also produces no Request
        ''' elements.
        ''' </summary>
        Private requestField() As VehiclePartSearchRequest
        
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
        ''' Square brackets are needed because Shared is a VB keyword. The XML element name and the
        ''' notification string are still plain "Shared".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property [Shared]() As VehiclePartSearchRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property
        
        ''' <summary>
        ''' With XmlElement on an array, each item becomes a sibling Request element and there is no
        ''' enclosing array element. For example, two items yield two consecutive Request elements
        ''' after Shared, and when reading, repeated Request elements are gathered back into the
        ''' array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=7)>  _
        Public Property Request() As VehiclePartSearchRequest()
            Get
                Return Me.requestField
            End Get
            Set
                ' Notification fires only when the whole array is replaced. Changing an item
                ' inside the existing array raises nothing.
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Response payload for a part search. It holds the OperationRequest element first, then zero
    ''' or more VehicleParts elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehiclePartSearchResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private operationRequestField As OperationRequest
        
        Private vehiclePartsField() As VehicleParts
        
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
        ''' Flat repetition as with Request: each VehicleParts element read becomes one array item.
        ''' When the response has none, the array is left Nothing rather than empty.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VehicleParts", Order:=1)>  _
        Public Property VehicleParts() As VehicleParts()
            Get
                Return Me.vehiclePartsField
            End Get
            Set
                ' Setting the array through this property is what raises the event, so in-place
                ' edits to its items stay silent.
                Me.vehiclePartsField = value
                Me.RaisePropertyChanged("VehicleParts")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
