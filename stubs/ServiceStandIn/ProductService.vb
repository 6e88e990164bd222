' Stand-in for the product-advertising SOAP web service (https://webservices.amazon.<locale>/onca/soap,
' API 2010-09-01): ItemSearch, ItemLookup, CartCreate, CartAdd, CartGet, CartModify and CartClear,
' answered from the catalog (Catalog.vb) and from carts kept in memory. A request whose AWSAccessKeyId,
' Timestamp and Signature headers are missing or do not match the key pair gets a SOAP fault.
Imports System.Security.Cryptography
Imports System.Text
Imports <xmlns="http://webservices.amazon.com/AWSECommerceService/2010-09-01">
Imports <xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
Imports <xmlns:aws="http://security.amazonaws.com/doc/2007-01-01/">

''' <summary>
''' Answers product-service SOAP requests from the catalog and from carts held in memory for the
''' life of the process, checking each request's signature first and running every operation under
''' one lock on the cart table. Unlike the public service, which accepts further operations such as
''' BrowseNodeLookup and SimilarityLookup, any operation other than the seven handled here gets a
''' client fault with HTTP 500.
''' </summary>
Module ProductService

    Public AccessKeyId As String
    Public SecretKey As String

    Private Class CartLine
        Public CartItemId As String
        Public Album As Album
        Public Quantity As Integer
    End Class

    Private Class CartState
        Public Lines As New List(Of CartLine)
        Public NextItemId As Integer = 1
    End Class

    Private ReadOnly m_Carts As New Dictionary(Of String, CartState)
    Private ReadOnly m_Random As New Random()

    Public Function IsServiceHost(ByVal host As String) As Boolean
        Return {"webservices.amazon.com", "webservices.amazon.ca", "webservices.amazon.fr", "webservices.amazon.de",
                "webservices.amazon.co.uk", "webservices.amazon.co.jp"}.Contains(host)
    End Function

    ''' <summary>
    ''' Answers one SOAP request: sets reply to the envelope and returns the HTTP status.
    ''' </summary>
    Public Function Handle(ByVal host As String, ByVal requestXml As String, ByRef reply As String) As Integer
        Dim env As XDocument = XDocument.Parse(requestXml)
        Dim op As XElement = env.<soap:Envelope>.<soap:Body>.Elements().First()
        Dim opName As String = op.Name.LocalName
        Dim fault As String = CheckSignature(env, opName)
        If fault IsNot Nothing Then
            reply = FaultEnvelope(fault, "The request signature is missing or does not match (" & fault & ").")
            Console.WriteLine(opName & " refused: " & fault)
            Return 500
        End If

        ' The response element goes out unqualified, its children in the service namespace: Mono's WCF
        ' client (XmlSerializerFormat) reads the body element only so, as it writes the request's.
        Dim result As XElement = New XElement(opName & "Response", <OperationRequest/>)
        SyncLock m_Carts
            Select Case opName
                Case "ItemSearch"
                    For Each r As XElement In op.<Request>
                        result.Add(ItemsElement(Catalog.Search(r.<Artist>.Value, r.<Title>.Value, r.<Keywords>.Value)))
                    Next
                Case "ItemLookup"
                    For Each r As XElement In op.<Request>
                        result.Add(ItemsElement((From id In r.<ItemId> Let a = Catalog.ByAsin(id.Value) Where a IsNot Nothing Select a).ToList()))
                    Next
                Case "CartCreate", "CartAdd", "CartGet", "CartModify", "CartClear"
                    result.Add(CartOperation(host, opName, op.<Request>.First()))
                Case Else
                    reply = FaultEnvelope("soap:Client", opName & " is not supported by this stand-in.")
                    Return 500
            End Select
        End SyncLock
        reply = <soap:Envelope><soap:Body><%= result %></soap:Body></soap:Envelope>.ToString()
        Return 200
    End Function

    ''' <summary>
    ''' A SOAP 1.1 fault; faultcode and faultstring are unqualified, as SOAP 1.1 has them. The aws prefix
    ''' is declared on faultcode itself: Mono's fault reader does not see declarations further up.
    ''' </summary>
    Private Function FaultEnvelope(ByVal code As String, ByVal text As String) As String
        Return <soap:Envelope><soap:Body><soap:Fault>
                   <faultcode xmlns="" <%= New XAttribute(XNamespace.Xmlns + "aws", GetXmlNamespace(aws).NamespaceName) %>><%= code %></faultcode>
                   <faultstring xmlns=""><%= text %></faultstring>
               </soap:Fault></soap:Body></soap:Envelope>.ToString()
    End Function

    ''' <summary>
    ''' Nothing when the security headers match; otherwise the fault code.
    ''' </summary>
    Private Function CheckSignature(ByVal env As XDocument, ByVal opName As String) As String
        Dim header = env.<soap:Envelope>.<soap:Header>
        Dim keyId As String = header.<aws:AWSAccessKeyId>.Value
        Dim timestamp As String = header.<aws:Timestamp>.Value
        Dim signature As String = header.<aws:Signature>.Value
        If keyId Is Nothing OrElse timestamp Is Nothing OrElse signature Is Nothing Then Return "aws:Client.MissingClientTokenId"
        If keyId <> AccessKeyId Then Return "aws:Client.InvalidClientTokenId"
        If signature <> Sign(opName & timestamp) Then Return "aws:Client.SignatureDoesNotMatch"
        Return Nothing
    End Function

    Private Function Sign(ByVal text As String) As String
        Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes(SecretKey))
            Return Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes(text)))
        End Using
    End Function

    ''' <summary>
    ''' Every price is written with a dollar sign and two decimals whatever host was asked, whereas
    ''' the public service formats FormattedPrice in its locale's currency, such as pounds on
    ''' amazon.co.uk or euros on amazon.fr.
    ''' </summary>
    Private Function PriceElement(ByVal name As String, ByVal amount As Decimal) As XElement
        Return New XElement(GetXmlNamespace() + name,
                            <FormattedPrice><%= "$" & amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture) %></FormattedPrice>)
    End Function

    Private Function ImageElement(ByVal name As String, ByVal album As Album) As XElement
        Return New XElement(GetXmlNamespace() + name,
                            <URL><%= ImageHost.BaseUrl & album.Asin & ".jpg" %></URL>)
    End Function

    Private Function ItemsElement(ByVal albums As List(Of Album)) As XElement
        Dim errors = If(albums.Count > 0, Nothing,
                        <Errors><Error><Code>AWS.ECommerceService.NoExactMatches</Code>
                                       <Message>We did not find any matches for your request.</Message></Error></Errors>)
        ' All matches go into this one Items element and TotalResults is their count, with no
        ' TotalPages sent; the public service returns ItemSearch results ten items a page.
        Return <Items>
                   <Request><%= errors %></Request>
                   <TotalResults><%= albums.Count %></TotalResults>
                   <%= From a In albums Select
                       <Item>
                           <ASIN><%= a.Asin %></ASIN>
                           <%= ImageElement("MediumImage", a) %>
                           <%= ImageElement("LargeImage", a) %>
                           <ImageSets><ImageSet Category="primary"/></ImageSets>
                           <ItemAttributes>
                               <Artist><%= a.Artist %></Artist>
                               <Title><%= a.Title %></Title>
                           </ItemAttributes>
                           <Offers><Offer><OfferListing>
                               <OfferListingId><%= a.OfferListingId %></OfferListingId>
                               <%= PriceElement("Price", a.Price) %>
                           </OfferListing></Offer></Offers>
                       </Item> %>
               </Items>
    End Function

    ''' <summary>
    ''' Runs a cart operation on the cart named by CartId and HMAC (a new one for CartCreate) and
    ''' returns the Cart element. The HMAC is the secret key's signature of the cart ID, so a cart
    ''' that this run does not know but whose HMAC holds is taken up empty.
    ''' </summary>
    Private Function CartOperation(ByVal host As String, ByVal opName As String, ByVal r As XElement) As XElement
        Dim cartId As String = r.<CartId>.Value
        Dim errorCode As String = Nothing
        If opName = "CartCreate" Then
            Do
                cartId = m_Random.Next(100, 999) & "-" & m_Random.Next(1000000, 9999999) & "-" & m_Random.Next(1000000, 9999999)
            Loop While m_Carts.ContainsKey(cartId)
        ElseIf cartId Is Nothing OrElse r.<HMAC>.Value <> Sign(cartId) Then
            errorCode = "AWS.ECommerceService.CartInfoMismatch"
        End If
        Dim cart As CartState = Nothing
        If errorCode Is Nothing AndAlso Not m_Carts.TryGetValue(cartId, cart) Then
            cart = New CartState()
            m_Carts(cartId) = cart
        End If
        If cart IsNot Nothing Then
            Select Case opName
                Case "CartCreate", "CartAdd"
                    For Each item As XElement In r.Descendants().Where(Function(e) e.<OfferListingId>.Any())
                        Dim album As Album = Catalog.ByOfferListingId(item.<OfferListingId>.Value)
                        Dim qty As Integer = If(item.<Quantity>.Any(), CInt(item.<Quantity>.Value), 1)
                        If album Is Nothing Then errorCode = "AWS.ECommerceService.ItemNotEligibleForCart" : Continue For
                        Dim line As CartLine = cart.Lines.FirstOrDefault(Function(l) l.Album Is album)
                        If line Is Nothing Then
                            line = New CartLine With {.CartItemId = "U" & cartId.Replace("-", "") & "I" & cart.NextItemId, .Album = album}
                            cart.NextItemId += 1
                            cart.Lines.Add(line)
                        End If
                        line.Quantity += qty
                    Next
                Case "CartModify"
                    For Each item As XElement In r.Descendants().Where(Function(e) e.<CartItemId>.Any())
                        Dim line As CartLine = cart.Lines.FirstOrDefault(Function(l) l.CartItemId = item.<CartItemId>.Value)
                        If line Is Nothing Then errorCode = "AWS.ECommerceService.InvalidCartItem" : Continue For
                        line.Quantity = CInt(item.<Quantity>.Value)
                        If line.Quantity <= 0 Then cart.Lines.Remove(line)
                    Next
                Case "CartClear"
                    cart.Lines.Clear()
            End Select
        End If

        Dim errors = If(errorCode Is Nothing, Nothing, <Errors><Error><Code><%= errorCode %></Code>
                                                                     <Message><%= "The request could not be carried out (" & errorCode & ")." %></Message></Error></Errors>)
        Dim hmac As String = If(cartId Is Nothing, "", Sign(cartId))
        Dim result = <Cart>
                         <Request><%= errors %></Request>
                         <CartId><%= cartId %></CartId>
                         <HMAC><%= hmac %></HMAC>
                         <PurchaseURL><%= "https://" & host.Replace("webservices.", "www.") & "/gp/cart/aws-merge.html?cart-id=" & cartId &
                                          "&associate-id=" & r.Parent.<AssociateTag>.Value %></PurchaseURL>
                     </Cart>
        If cart IsNot Nothing AndAlso cart.Lines.Count > 0 Then
            Dim total As Decimal = cart.Lines.Sum(Function(l) l.Album.Price * l.Quantity)
            result.Add(PriceElement("SubTotal", total),
                       <CartItems>
                           <%= PriceElement("SubTotal", total) %>
                           <%= From l In cart.Lines Select
                               <CartItem>
                                   <CartItemId><%= l.CartItemId %></CartItemId>
                                   <ASIN><%= l.Album.Asin %></ASIN>
                                   <Quantity><%= l.Quantity %></Quantity>
                                   <Title><%= l.Album.Title %></Title>
                                   <%= PriceElement("Price", l.Album.Price) %>
                                   <%= PriceElement("ItemTotal", l.Album.Price * l.Quantity) %>
                               </CartItem> %>
                       </CartItems>)
        End If
        Return result
    End Function

End Module
