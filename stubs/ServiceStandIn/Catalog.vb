' Stand-in for the product service's catalog: the albums in catalog.txt, one a line, fields separated
' by tabs: ASIN, artist, title, price (e.g. 12.99), offer listing id, and "no cover" for an album whose
' picture the image host no longer has. Lines starting with # are comments.
Imports System.IO

Public Class Album
    Public Asin As String
    Public Artist As String
    Public Title As String
    Public Price As Decimal
    Public OfferListingId As String
    Public HasCover As Boolean
End Class

Module Catalog

    Public Albums As New List(Of Album)

    Public Sub Load(ByVal file As String)
        For Each line As String In System.IO.File.ReadAllLines(file)
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = line.Split(ControlChars.Tab)
            Albums.Add(New Album With {.Asin = f(0), .Artist = f(1), .Title = f(2),
                                       .Price = Decimal.Parse(f(3), Globalization.CultureInfo.InvariantCulture), .OfferListingId = f(4),
                                       .HasCover = f.Length < 6 OrElse f(5) <> "no cover"})
        Next
        Console.WriteLine(Albums.Count & " albums in " & file)
    End Sub

    Public Function ByAsin(ByVal asin As String) As Album
        Return Albums.FirstOrDefault(Function(a) a.Asin = asin)
    End Function

    Public Function ByOfferListingId(ByVal id As String) As Album
        Return Albums.FirstOrDefault(Function(a) a.OfferListingId = id)
    End Function

    ''' <summary>
    ''' Upper-cased words of letters and digits, as the player's MakeKeywords splits names.
    ''' </summary>
    Public Function Words(ByVal text As String) As String()
        Return System.Text.RegularExpressions.Regex.Split(If(text, "").ToUpperInvariant(), "[^A-Z0-9]+").Where(Function(w) w <> "").ToArray()
    End Function

    ''' <summary>
    ''' Albums whose artist holds every word of artist, whose title holds every word of title, and whose
    ''' artist and title together hold every word of keywords. No words at all match nothing.
    ''' </summary>
    Public Function Search(ByVal artist As String, ByVal title As String, ByVal keywords As String) As List(Of Album)
        If Words(artist & " " & title & " " & keywords).Length = 0 Then Return New List(Of Album)
        Return Albums.Where(Function(a) Words(artist).All(Function(w) Words(a.Artist).Contains(w)) AndAlso
                                        Words(title).All(Function(w) Words(a.Title).Contains(w)) AndAlso
                                        Words(keywords).All(Function(w) Words(a.Artist & " " & a.Title).Contains(w))).ToList()
    End Function

End Module
