Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Amazon.ECS
    
    ''' <summary>
    ''' Reply body of Help. Nothing in the program calls Help, so no member is read from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class HelpResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name is passed on unchecked; listeners match it against property names, so a
        ''' misspelt name refreshes nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Me is passed as the sender, so a handler attached to several instances can tell
            ' which one changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request body of VehiclePartLookup. The program never calls the operation, so it carries no
    ''' parameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehiclePartLookup
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' HelpResponse, VehiclePartLookupResponse, MultiOperation and MultiOperationResponse use
        ''' the same event pattern. This class declares no properties, so the event fires only
        ''' through a call to RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply counterpart of VehiclePartLookup. Because AnonymousType is true, its element name
    ''' comes from the VehiclePartLookupResponse field of VehiclePartLookupResponse1, which carries
    ''' it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehiclePartLookupResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Request body of MultiOperation, unused by the program and so without members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class MultiOperation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply body that MultiOperationResponse1 carries in its single field. The namespace must
    ''' stay identical to the one on that field's MessageBodyMember.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class MultiOperationResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contracts: the single body member is the only element in the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VehiclePartSearchRequest1
        
        ''' <summary>
        ''' This is the only body member, so Order:=0 has nothing to sort against. A second member
        ''' would need its own Order, and with IsWrapped false it would appear as a sibling element
        ''' directly in the SOAP body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public VehiclePartSearch As VehiclePartSearch
        
        ''' <summary>
        ''' Leaves VehiclePartSearch as Nothing until a caller or the service runtime assigns it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' VehiclePartSearch is a class, so only the reference is stored. Changes made to that
        ''' object after construction still show in the message.
        ''' </summary>
        Public Sub New(ByVal VehiclePartSearch As VehiclePartSearch)
            MyBase.New
            Me.VehiclePartSearch = VehiclePartSearch
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply wrapper for the vehicle part search. When the reply is read, its single body
    ''' element is placed in the VehiclePartSearchResponse field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VehiclePartSearchResponse1
        
        ''' <summary>
        ''' The namespace must equal the one in VehiclePartSearchResponse's XmlType attribute, or
        ''' the body element will not bind when the reply is read.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public VehiclePartSearchResponse As VehiclePartSearchResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given reply object as is, with no copy or check, so passing Nothing leaves
        ''' the field empty.
        ''' </summary>
        Public Sub New(ByVal VehiclePartSearchResponse As VehiclePartSearchResponse)
            MyBase.New
            Me.VehiclePartSearchResponse = VehiclePartSearchResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps VehiclePartLookup. That type declares no properties, so the element written for it has
    ''' no child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VehiclePartLookupRequest1
        
        ''' <summary>
        ''' The field name equals its type name. Inside the constructor below, Me. is what separates
        ''' the field from the parameter of the same name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public VehiclePartLookup As VehiclePartLookup
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal VehiclePartLookup As VehiclePartLookup)
            MyBase.New
            ' Without Me., this line would assign the parameter to itself and the field would stay
            ' Nothing.
            Me.VehiclePartLookup = VehiclePartLookup
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply wrapper for VehiclePartLookup. It has the same single-member, unwrapped shape as
    ''' the other wrappers in this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VehiclePartLookupResponse1
        
        ''' <summary>
        ''' The namespace must stay identical to VehiclePartLookupResponse's XmlType namespace for
        ''' the body element to bind.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public VehiclePartLookupResponse As VehiclePartLookupResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal VehiclePartLookupResponse As VehiclePartLookupResponse)
            MyBase.New
            ' Me. is required here because the parameter shadows the field of the same name.
            Me.VehiclePartLookupResponse = VehiclePartLookupResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' The request wrapper of MultiOperation has no trailing 1 (see the client), the reply wrapper
    ''' has one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MultiOperationRequest
        
        ''' <summary>
        ''' Order:=0 and this namespace put the MultiOperation element first and alone in the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public MultiOperation As MultiOperation
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' A convenience constructor that fills the single body member in one step, so the message
        ''' can be sent without a separate assignment.
        ''' </summary>
        Public Sub New(ByVal MultiOperation As MultiOperation)
            MyBase.New
            ' Me. refers to the field. The bare name would refer to the parameter that shadows it.
            Me.MultiOperation = MultiOperation
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply wrapper for MultiOperation. Its field holds the deserialized
    ''' MultiOperationResponse once a reply is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class MultiOperationResponse1
        
        ''' <summary>
        ''' The field and its type share a name. Renaming either one must keep the other in step
        ''' where the constructors refer to them.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01", Order:=0)>  _
        Public MultiOperationResponse As MultiOperationResponse
        
        ''' <summary>
        ''' Leaves MultiOperationResponse as Nothing, so a caller reading it before a reply arrives
        ''' gets Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal MultiOperationResponse As MultiOperationResponse)
            MyBase.New
            ' Stores the reference unchanged; no validation happens in any wrapper constructor in
            ' this file.
            Me.MultiOperationResponse = MultiOperationResponse
        End Sub
    End Class
End Namespace
