Imports System.ServiceModel
Imports System.Net
Imports UMP.Amazon.ECS

''' <summary>
''' Album information: looks the album of the playing or chosen song up in the Music index of the
''' product service for gPrefs.Locale, shows its cover, title, artist and price, and puts it into
''' the cart.
''' </summary>
Public Class frmInfo

    Private lArtist As String
    Private lAlbum As String
    Private lOffer As Offer

    Public Property Artist() As String
        Get
            Return lArtist
        End Get
        Set(ByVal value As String)
            lArtist = value
        End Set
    End Property

    ''' <summary>
    ''' Callers set Artist first, so a window that is already open shows the new album here.
    ''' </summary>
    Public Property Album() As String
        Get
            Return lAlbum
        End Get
        Set(ByVal value As String)
            lAlbum = value
            If Me.Visible Then LoadAlbum()
        End Set
    End Property

    Private Sub frmInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadAlbum()
    End Sub

    Private Sub LoadAlbum()
        Dim httpBinding As New BasicHttpBinding(BasicHttpSecurityMode.Transport)
        httpBinding.MaxReceivedMessageSize = Integer.MaxValue
        Dim wsClient As New AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
        wsClient.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(accessKeyId, secretKey))

        Dim myRequest As New ItemSearchRequest
        myRequest.SearchIndex = "Music"
        myRequest.Title = frmMain.MakeKeywords(lAlbum, "ALBUM")
        myRequest.MerchantId = "All"
        myRequest.ResponseGroup = New String() {"Medium", "Offers"}

        Dim mySearch As New ItemSearch
        mySearch.Request = {myRequest}
        mySearch.AWSAccessKeyId = accessKeyId

        lOffer = Nothing
        lblTitle.Text = lAlbum
        lblArtist.Text = lArtist
        lblPrice.Text = ""
        picCover.Image = My.Resources.NoImage

        ' As in frmMain.FindImage, an album that the song's artist does not find is searched for
        ' once more with the artist VARIOUS, which is how albums of various artists are found.
        For Each strArtist As String In {lArtist, "VARIOUS"}
            myRequest.Artist = frmMain.MakeKeywords(strArtist, "ARTIST")
            Try
                Dim myResults As ItemSearchResponse = wsClient.ItemSearch(mySearch)
                Dim oItem As Item = myResults.Items(0).Item(0)
                lblTitle.Text = oItem.ItemAttributes.Title
                lblArtist.Text = Join(oItem.ItemAttributes.Artist, ", ")
                lOffer = oItem.Offers.Offer(0)
                lblPrice.Text = lOffer.OfferListing(0).Price.FormattedPrice
                Using myResponse As WebResponse = WebRequest.Create(oItem.MediumImage.URL).GetResponse(),
                      cover As System.Drawing.Image = System.Drawing.Image.FromStream(myResponse.GetResponseStream())
                    ' A copy, since an image read from a stream needs the stream for its whole life.
                    picCover.Image = New System.Drawing.Bitmap(cover)
                End Using
            Catch ex As Exception
            End Try
            If lOffer IsNot Nothing Then Exit For
        Next
        ' Abort releases the client and its channel whether the calls worked or not.
        wsClient.Abort()

        If lOffer Is Nothing Then lblPrice.Text = "This album was not found."
        btnAddToCart.Enabled = lOffer IsNot Nothing
    End Sub

    Private Sub btnAddToCart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToCart.Click
        Dim amzn As New AmazonCart
        amzn.AddToCart(lOffer)
        If Cart.Visible Then Cart.RefreshCart = True
    End Sub

End Class
