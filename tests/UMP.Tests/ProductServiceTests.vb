Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.ServiceModel.Channels
Imports System.Text

''' <summary>
''' The product web service client: request signing, album art (frmMain.FindImage) and the album
''' information window (frmInfo), against stubs/ServiceStandIn and its catalog.
''' </summary>
Public Class ProductServiceTests

    ''' <summary>
    ''' The inspector must add three headers in one security namespace: the key id, a timestamp, and
    ''' a signature. The signature is an HMAC-SHA256 keyed with the secret, taken over the action's
    ''' last segment ("CartGet") joined to the timestamp text, then base64-encoded. The expected
    ''' value is rebuilt from the header's own stamp, so the check does not depend on the clock.
    ''' </summary>
    <Fact>
    Public Sub SigningAddsTheKeyIdATimestampAndItsSignature()
        Dim request = Message.CreateMessage(MessageVersion.Soap11, "http://soap.amazon.com/CartGet")
        ' The lower bound is moved back one second because the stamp keeps whole seconds only. A
        ' request at 10:00:00.700 is stamped 10:00:00, which falls before an unshifted bound of
        ' 10:00:00.500.
        Dim before = DateTime.UtcNow.AddSeconds(-1)
        Call New UMP.AmazonAdsAPI.AmazonSigningMessageInspector("MY-KEY", "my secret").BeforeSendRequest(request, Nothing)
        ' GetHeader throws when the named header is absent, so a missing header fails the test
        ' rather than returning Nothing.
        Dim header = Function(name As String) request.Headers.GetHeader(Of String)(name, "http://security.amazonaws.com/doc/2007-01-01/")

        Assert.Equal("MY-KEY", header("AWSAccessKeyId"))
        Dim stamp = header("Timestamp")
        ' ParseExact throws unless the stamp matches this second-resolution pattern exactly. The
        ' invariant culture keeps the parse independent of the test machine's settings.
        Dim time = DateTime.ParseExact(stamp, "yyyy-MM-ddTHH:mm:ssZ", CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal)
        Assert.InRange(time, before, DateTime.UtcNow)
        Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes("my secret"))
            ' The stamp is concatenated as sent, so any change in its formatting changes the
            ' expected signature too.
            Assert.Equal(Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes("CartGet" & stamp))), header("Signature"))
        End Using
    End Sub

    ''' <summary>
    ''' Each case starts with no cached file. A check-only call must return "". A real lookup must
    ''' write images\Artist - Album.jpg and return its path. Item3 is the expected HasWhite result:
    ''' True where a cover is found, False where the default picture is saved.
    ''' </summary>
    <Fact>
    Public Sub FindImageCachesTheCoverOrTheDefaultPicture()
        Ui(Sub()
               ' Sets the locale preference the lookup runs under.
               gPrefs.Locale = "webservices.amazon.co.uk"
               Dim images = Path.Combine(Application.StartupPath, "images")
               ' CreateDirectory does nothing when the folder exists, so this only matters on a
               ' fresh output folder.
               Directory.CreateDirectory(images)
               Dim main = DefaultForm("frmMain")
               ' FindImage is private, so it is reached through CallPrivate with a new playlist
               ' entry and the check-only flag; the result is read as a string.
               Dim find = Function(artist As String, album As String, checkOnly As Boolean) _
                              CStr(CallPrivate(main, "FindImage", New UMP.UMPPlayList With {.Artist = artist, .Album = album}, checkOnly))

               ' Found by artist and title; found only as a various-artists album; not found.
               For Each album In {("The Sine Waves", "Pure Tones", True), ("Square Root", "Tone Sampler", True), ("Square Root", "Low End", False)}
                   ' For example, "The Sine Waves - Pure Tones.jpg".
                   Dim name = album.Item1 & " - " & album.Item2 & ".jpg"
                   ' File.Delete ignores a missing file, so this always leaves the case uncached.
                   File.Delete(Path.Combine(images, name))
                   ' With checkOnly set and no cached file, nothing may be fetched or written.
                   Assert.Equal("", find(album.Item1, album.Item2, True))
                   ' The expected path is built by plain concatenation with a backslash. The
                   ' comparison is therefore against the exact string FindImage returns, not a
                   ' normalised path.
                   Assert.Equal(Application.StartupPath & "\images\" & name, find(album.Item1, album.Item2, False))
                   ' Disposing the image releases its lock on the file, so the next run's
                   ' File.Delete can remove it.
                   Using saved = Image.FromFile(Path.Combine(images, name))
                       Assert.True(album.Item3 = HasWhite(saved), name)
                   End Using
                   ' Cached, the default picture too, so the player does not look it up again.
                   Assert.Equal(Application.StartupPath & "\images\" & name, find(album.Item1, album.Item2, True))
               Next

               ' A cover whose picture the image host no longer has: nothing is cached, nothing thrown.
               Assert.Equal("", find("The Sine Waves", "Lost Sleeve", False))
               ' A second check-only call returning "" shows that the failed lookup wrote no file.
               Assert.Equal("", find("The Sine Waves", "Lost Sleeve", True))
           End Sub)
    End Sub

    <Fact>
    Public Sub InfoWindowShowsTheAlbumAndPutsItInTheCart()
        Ui(Sub()
               ' The cart starts empty, so the later item lists contain only what this test adds.
               FreshCart()
               Dim info = CType(DefaultForm("frmInfo"), UMP.frmInfo)
               info.Artist = "The Sine Waves"
               info.Album = "Pure Tones"
               ' The labels are asserted right after Show, so showing the form is what fills them.
               info.Show()
               Try
                   ' Assert.Equal on two sequences compares them element by element, in the order
                   ' of the control names.
                   Assert.Equal({"Pure Tones", "The Sine Waves", "$11.99"}, {"lblTitle", "lblArtist", "lblPrice"}.Select(Function(n) Ctl(info, n).Text))
                   Assert.True(HasWhite(CType(Ctl(info, "picCover"), PictureBox).Image))

                   ' The flag is forced back to True first, so the next assertion proves the click
                   ' cleared it.
                   gCartIsEmpty = True
                   ' The private click handler is invoked directly instead of simulating a mouse
                   ' click.
                   CallPrivate(info, "btnAddToCart_Click", info, EventArgs.Empty)
                   Assert.False(gCartIsEmpty)
                   ' Single fails unless the cart holds exactly one item.
                   Assert.Equal("B00SINE001", New UMP.AmazonCart().GetCart().Cart(0).CartItems.CartItem.Single().ASIN)

                   ' The open window follows a new album, found only as an album of various artists.
                   info.Artist = "Square Root"
                   ' The window is not shown again; setting the properties alone must refresh the
                   ' labels. The artist label then reads "Various Artists".
                   info.Album = "Tone Sampler"
                   Assert.Equal({"Tone Sampler", "Various Artists", "$7.49"}, {"lblTitle", "lblArtist", "lblPrice"}.Select(Function(n) Ctl(info, n).Text))
                   Assert.True(HasWhite(CType(Ctl(info, "picCover"), PictureBox).Image))
                   CallPrivate(info, "btnAddToCart_Click", info, EventArgs.Empty)
                   ' Sorting the ASINs makes the check independent of cart order. Two entries show
                   ' the second add was appended.
                   Assert.Equal({"B00SINE001", "B00TONE005"}, New UMP.AmazonCart().GetCart().Cart(0).CartItems.CartItem.Select(Function(c) c.ASIN).OrderBy(Function(a) a))

                   info.Album = "Low End"
                   ' An unknown album shows a message in the price label and disables adding to
                   ' the cart.
                   Assert.Equal("This album was not found.", Ctl(info, "lblPrice").Text)
                   Assert.False(Ctl(info, "btnAddToCart").Enabled)
               Finally
                   ' Closing in Finally keeps a failed assertion from leaving the window open for
                   ' later tests.
                   info.Close()
               End Try
           End Sub)
    End Sub

End Class
