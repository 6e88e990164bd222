' Stand-in for the product service's image host: serves, for the image URLs that ProductService hands
' out (http://images.example/<ASIN>.jpg), a 300x300 JPEG drawn from the album's artist and title. An album
' without a cover keeps its URL, which answers Not Found, as the real host does for a picture taken away.
Imports System.Drawing.Imaging
Imports System.IO

Module ImageHost

    Public Const BaseUrl As String = "http://images.example/"

    ''' <summary>
    ''' The JPEG for a path "/ASIN.jpg" of a catalog album, or Nothing.
    ''' </summary>
    Public Function GetImage(ByVal pathAndQuery As String) As Byte()
        If Not pathAndQuery.EndsWith(".jpg") Then Return Nothing
        Dim album As Album = Catalog.ByAsin(pathAndQuery.Substring(1, pathAndQuery.Length - 5))
        If album Is Nothing OrElse Not album.HasCover Then Return Nothing
        Dim hue As Integer = Math.Abs(album.Asin.GetHashCode())
        Using bmp As New Bitmap(300, 300), g As Graphics = Graphics.FromImage(bmp),
              big As New Font(FontFamily.GenericSansSerif, 22, FontStyle.Bold), small As New Font(FontFamily.GenericSansSerif, 16),
              ms As New MemoryStream()
            g.Clear(Color.FromArgb(40 + hue Mod 150, 40 + (hue \ 150) Mod 150, 40 + (hue \ 22500) Mod 150))
            Dim centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            g.DrawString(album.Title, big, Brushes.White, New RectangleF(15, 20, 270, 160), centred)
            g.DrawString(album.Artist, small, Brushes.White, New RectangleF(15, 190, 270, 90), centred)
            bmp.Save(ms, ImageFormat.Jpeg)
            Return ms.ToArray()
        End Using
    End Function

End Module
