Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Dispatcher

Namespace AmazonAdsAPI
''' <summary>
''' Signs each outgoing request of the product service: adds the AWSAccessKeyId, Timestamp and
''' Signature headers, where Signature is Base64(HMAC-SHA256(operation name & timestamp)) keyed
''' with the secret key as UTF-8.
''' </summary>
Public Class AmazonSigningMessageInspector : Implements IClientMessageInspector
    Private m_sAccessKeyId As String = ""
    Private m_sSecretKey As String = ""

    Public Sub New(ByVal p_sAccessKeyId As String, ByVal p_sSecretKey As String)
        m_sAccessKeyId = p_sAccessKeyId
        m_sSecretKey = p_sSecretKey
    End Sub

    ''' <summary>
    ''' The operation is the last segment of the action, e.g. ItemSearch from
    ''' http://soap.amazon.com/ItemSearch. The timestamp is UTC to the second, ISO 8601.
    ''' </summary>
    Public Function BeforeSendRequest(ByRef request As Message, ByVal channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
        Dim sOperation As String = request.Headers.Action.Substring(request.Headers.Action.LastIndexOf("/") + 1)
        Dim sTimestamp As String = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ssZ", System.Globalization.CultureInfo.InvariantCulture)
        Dim sSignature As String
        Using oHmac As New HMACSHA256(System.Text.Encoding.UTF8.GetBytes(m_sSecretKey))
            sSignature = Convert.ToBase64String(oHmac.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sOperation & sTimestamp)))
        End Using
        request.Headers.Add(New AmazonHeader("AWSAccessKeyId", m_sAccessKeyId))
        request.Headers.Add(New AmazonHeader("Timestamp", sTimestamp))
        request.Headers.Add(New AmazonHeader("Signature", sSignature))
        Return Nothing
    End Function

    ''' <summary>
    ''' Do nothing
    ''' </summary>
    Public Sub AfterReceiveReply(ByRef reply As Message, ByVal correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
    End Sub
End Class
End Namespace
