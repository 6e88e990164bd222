' Plain settings holder with public fields only: window positions and sizes, on/off flags, a
' library string, a locale string, and three strings per locale prefix. Fields that are never set
' stay False, 0 or Nothing.
Imports System.Xml.Serialization

Public Class UMPPrefs
    Public Reverse As Boolean
    Public Library As String
    Public MainX As Integer
    Public MainY As Integer
    Public PlayX As Integer
    Public PlayY As Integer
    Public PlayW As Integer
    Public PlayH As Integer
    Public PlayMax As Boolean


    ''' <summary>
    ''' Each locale prefix (US, JP, UK, DE, FR, CA) has the same three fields, so adding a locale
    ''' means adding all three.
    ''' </summary>
    Public US_HMAC As String
    Public US_CARTID As String
    Public US_DATE As String
    Public JP_HMAC As String
    Public JP_CARTID As String
    Public JP_DATE As String
    Public UK_HMAC As String
    Public UK_CARTID As String
    Public UK_DATE As String
    Public DE_HMAC As String
    Public DE_CARTID As String
    Public DE_DATE As String
    Public FR_HMAC As String
    Public FR_CARTID As String
    Public FR_DATE As String
    Public CA_HMAC As String
    Public CA_CARTID As String
    Public CA_DATE As String
    Public Locale As String
    Public Favs As Boolean
    Public Filter As Boolean
End Class
