Imports System
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Dispatcher


Namespace AmazonAdsAPI
''' <summary>
''' Endpoint behavior that adds the request-signing inspector to client calls. It does not act on
''' the service side.
''' </summary>
Public Class AmazonSigningEndpointBehavior : Implements IEndpointBehavior
    ''' <summary>
    ''' Amazon Web Services Access Key ID
    ''' </summary>
    Private m_sAccessKeyId As String = ""
    ''' <summary>
    ''' Amazon Web Services Secret Key
    ''' </summary>
    Private m_sSecretKey As String = ""
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(ByVal p_sAccessKeyId As String, ByVal p_sSecretKey As String)
        ' Neither key is checked for Nothing or empty here. The keys are handed unchanged to every
        ' inspector.
        m_sAccessKeyId = p_sAccessKeyId
        m_sSecretKey = p_sSecretKey
    End Sub
    ''' <summary>
    ''' ApplyClientBehavior - Called to insert the IClientMessageInspector AmazonSigningMessageInspector into the call chain
    ''' </summary>
    Public Sub ApplyClientBehavior(ByVal p_ServiceEndpoint As ServiceEndpoint, ByVal p_ClientRuntime As System.ServiceModel.Dispatcher.ClientRuntime) Implements System.ServiceModel.Description.IEndpointBehavior.ApplyClientBehavior
        ' A new inspector is created each time the behavior is applied. It goes to the end of the
        ' list, so it runs after any inspectors already added.
        p_ClientRuntime.MessageInspectors.Add(New AmazonSigningMessageInspector(m_sAccessKeyId, m_sSecretKey))
    End Sub
    ''' <summary>
    ''' Do nothing
    ''' </summary>
    Public Sub ApplyDispatchBehavior(ByVal p_ServiceEndpoint As ServiceEndpoint, ByVal p_EndpointDispatcher As EndpointDispatcher) Implements System.ServiceModel.Description.IEndpointBehavior.ApplyDispatchBehavior
    End Sub
    ''' <summary>
    ''' Do nothing
    ''' </summary>
    Public Sub Validate(ByVal p_ServiceEndpoint As ServiceEndpoint) Implements System.ServiceModel.Description.IEndpointBehavior.Validate
    End Sub
    ''' <summary>
    ''' Do nothing
    ''' </summary>
    Public Sub AddBindingParameters(ByVal p_ServiceEndpoint As System.ServiceModel.Description.ServiceEndpoint, ByVal p_BindingParameters As System.ServiceModel.Channels.BindingParameterCollection) Implements System.ServiceModel.Description.IEndpointBehavior.AddBindingParameters
    End Sub
End Class
End Namespace
