''' <summary>
''' Value type grouping provider, credentials, port, SSL and login-required connection settings.
''' </summary>
Public Structure ConfigData
    Public Provider As String
    Public UserName As String
    Public Password As String
    Public Port As Integer
    Public SSL As Boolean
    Public LoginRequired As Boolean
End Structure
