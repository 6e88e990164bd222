' Plain data holder with only public fields and no methods, so any code can read or overwrite each
' value. Both MemoryStream fields stay Nothing until assigned.
Imports System.IO
Imports System.Xml.Serialization

Public Class UMPPlayList
    Public Artist As String
    Public SongTitle As String
    Public Album As String
    Public ArticleID As Integer
    Public NewsGroup As String
    Public IsLoaded As Boolean
    Public BitRate As Integer
    Public DurationMS As Integer
    Public StreamData As MemoryStream
    Public Reverse As MemoryStream
    Public NotAvailable As Boolean

End Class
