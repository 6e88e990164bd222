' Builds a WCF message header whose element name is chosen per instance, under a fixed namespace,
' with the given value as its text content.
Imports Microsoft.VisualBasic
Imports System.ServiceModel.Channels
Imports System.Xml

Namespace AmazonAdsAPI
Public Class AmazonHeader : Inherits MessageHeader
    Private m_sName As String
    Private m_sValue As String

    Public Overrides ReadOnly Property Name() As String
        Get
            Return m_sName
        End Get
    End Property
    Public Overrides ReadOnly Property [Namespace]() As String
        Get
            Return "http://security.amazonaws.com/doc/2007-01-01/"
        End Get
    End Property
    Public Sub New(ByVal p_sName As String, ByVal p_sValue As String)
        m_sName = p_sName
        m_sValue = p_sValue
    End Sub
    ''' <summary>
    ''' WriteString escapes the value as XML text, so markup inside it is never emitted as elements.
    ''' </summary>
    Protected Overrides Sub OnWriteHeaderContents(ByVal writer As XmlDictionaryWriter, ByVal messageVersion As MessageVersion)
        writer.WriteString(m_sValue)
    End Sub
End Class
End Namespace
