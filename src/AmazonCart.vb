' Keeps one shopping cart per marketplace host with the product advertising SOAP service, choosing
' the host from Globals.gPrefs.Locale. Each public method builds a new HTTPS WCF client with a
' signing behavior and sends one request. Cart calls first run SetCart("GET") to load the cart ID
' and HMAC for the current locale into the two fields. After a usable reply they run
' SetCart("SAVE") to write the fields back with today's date. The Globals.gCartIsEmpty flag is
' shared with the rest of the program. Service exceptions are swallowed, and the method returns
' Nothing or exits.
Imports System
Imports System.Linq
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

Public Class AmazonCart
	
#Region "Declarations"
	''' <summary>
	''' Cart ID for the current locale. Before the first GET it is Nothing, which VB's string =
	''' treats as equal to "", so the empty checks below still hold.
	''' </summary>
	Dim lCartID As String
	''' <summary>
	''' Paired with lCartID; every request on an existing cart sends both, and SetCart loads, clears
	''' and saves them together.
	''' </summary>
	Dim lHMAC As String
#End Region
	
	''' <summary>
	''' Adds one unit of the offer's first listing. If no cart is stored, or it has expired, it
	''' hands the offer to CreateCart, which starts a new cart holding that item. Otherwise it sends
	''' CartAdd on the stored cart.
	''' </summary>
	Public Sub AddToCart(ByVal oOffer As Amazon.ECS.Offer)
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		' This raises WCF's default 65536-byte reply limit, which larger cart or
		' item replies could exceed.
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		' WCF does not allow endpoint behaviors to change once the channel factory opens, so this
		' must come before the first call on port.
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		' Must run before the fields are read. It also blanks both when the saved cart is over 89
		' days old, which sends this call to CreateCart.
		SetCart("GET")
		
		If lCartID = "" OrElse lHMAC = "" Then
			CreateCart(oOffer)
		Else
			
			Dim cartitem = New Amazon.ECS.CartAddRequestItem()
			' Only the first listing is used. An offer with no listings throws here, outside any
			' Try.
			cartitem.OfferListingId = oOffer.OfferListing(0).OfferListingId
			cartitem.Quantity = 1
			
			Dim oCart = New Amazon.ECS.CartAddRequest()
			oCart.CartId = lCartID
			oCart.HMAC = lHMAC
			oCart.Items = New Amazon.ECS.CartAddRequestItem(0) {cartitem}
			
               Dim request = New Amazon.ECS.CartAdd()
               request.AWSAccessKeyId = Globals.accessKeyId
               request.AssociateTag = fAssociateID()
               request.Request = New Amazon.ECS.CartAddRequest(0) {oCart}

               Dim response As Amazon.ECS.CartAddResponse = Nothing
			' Any transport or service exception ends the call with the cart flag and stored
			' values unchanged.
			Try
				response = port.CartAdd(request)
			Catch ex As Exception
				Exit Sub
			End Try
			
			If response IsNot Nothing Then
				If response.Cart Is Nothing Then Exit Sub
				' The code assumes a non-null Cart holds at least one element. A reply with
				' errors added nothing, so the cart is neither flagged nor saved.
				Dim errors = response.Cart(0).Request.Errors
				If errors IsNot Nothing Then Exit Sub
				
				' Saving rewrites the same ID and HMAC but stamps today's date, which restarts the
				' 89-day age check.
				Globals.gCartIsEmpty = False
				SetCart("SAVE")
			End If
		End If
	End Sub
	''' <summary>
	''' Sends CartModify for one cart item ID with the given quantity and returns the reply, or
	''' Nothing on an exception or a reply without a cart. Unlike AddToCart it does not check for a
	''' stored cart, so it sends whatever GET loaded, even empty values.
	''' </summary>
	Public Function RemoveFromCart(ByVal oItem As String, ByVal oQty As Integer) As Amazon.ECS.CartModifyResponse
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		SetCart("GET")
		
		Dim cartresp As Amazon.ECS.CartModifyResponse = Nothing
		
		Dim cartMR = New Amazon.ECS.CartModifyRequestItem()
		cartMR.CartItemId = oItem
           cartMR.Quantity = oQty

           Dim oCart = New Amazon.ECS.CartModifyRequest()
           oCart.CartId = lCartID
           oCart.HMAC = lHMAC
           oCart.Items = New Amazon.ECS.CartModifyRequestItem(0) {cartMR}

           Dim request = New Amazon.ECS.CartModify()
		request.AWSAccessKeyId = Globals.accessKeyId
           request.AssociateTag = fAssociateID()
           request.Request = New Amazon.ECS.CartModifyRequest(0) {oCart}

           Dim response As Amazon.ECS.CartModifyResponse = Nothing
		Try
			response = port.CartModify(request)
		Catch ex As Exception
			Return Nothing
		End Try
		
		If response IsNot Nothing Then
			If response.Cart Is Nothing Then Return Nothing
               Dim errors = response.Cart(0).Request.Errors
               ' This save runs whether or not the reply carries errors, so the stored date is
               ' refreshed either way.
               SetCart("SAVE")
			
			' A first cart with no CartItems marks the cart empty. This method never sets the flag
			' back to False.
			If response.Cart(0).CartItems Is Nothing Then Globals.gCartIsEmpty = True
			cartresp = response
		End If
		Return cartresp
	End Function
	''' <summary>
	''' Clears every item from the stored cart with CartClear, marks the cart empty and saves. It
	''' returns the reply, or Nothing on an exception or a reply without a cart. The ID and HMAC
	''' stay stored, so later adds reuse the same cart.
	''' </summary>
	Public Function EmptyCart() As Amazon.ECS.CartClearResponse
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		SetCart("GET")
		
		Dim cartresp As Amazon.ECS.CartClearResponse = Nothing
		
           Dim oCart = New Amazon.ECS.CartClearRequest()
           oCart.CartId = lCartID
           oCart.HMAC = lHMAC

           Dim request = New Amazon.ECS.CartClear()
           request.AWSAccessKeyId = Globals.accessKeyId
           request.AssociateTag = fAssociateID()
           request.Request = New Amazon.ECS.CartClearRequest(0) {oCart}

           Dim response As Amazon.ECS.CartClearResponse = Nothing
		Try
			response = port.CartClear(request)
		Catch ex As Exception
			Return Nothing
		End Try
		
		If response IsNot Nothing Then
			If response.Cart Is Nothing Then Return Nothing
               Dim errors = response.Cart(0).Request.Errors
               Globals.gCartIsEmpty = True
			SetCart("SAVE")
			cartresp = response
		End If
		Return cartresp
	End Function
	''' <summary>
	''' Replaces the in-memory ID and HMAC with the ones the service returns and persists them.
	''' On failure, or a reply with errors, the old values stay.
	''' </summary>
	Public Sub CreateCart(ByVal oOffer As Amazon.ECS.Offer)
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		
		Dim cartitem = New Amazon.ECS.CartCreateRequestItem()
           cartitem.OfferListingId = oOffer.OfferListing(0).OfferListingId
		cartitem.Quantity = 1
		
		' No CartId or HMAC goes in this request; the service issues both in its reply. That is
		' why this method skips SetCart("GET").
		Dim oCart = New Amazon.ECS.CartCreateRequest()
           oCart.Items = New Amazon.ECS.CartCreateRequestItem(0) {cartitem}

           Dim request = New Amazon.ECS.CartCreate()
		request.AWSAccessKeyId = Globals.accessKeyId
		request.AssociateTag = fAssociateID()
		request.Request = New Amazon.ECS.CartCreateRequest(0) {oCart}
		
		Dim response As Amazon.ECS.CartCreateResponse = Nothing
           Try
			response = port.CartCreate(request)
		Catch ex As Exception
			Exit Sub
		End Try
		
		If response IsNot Nothing Then
			If response.Cart Is Nothing Then Exit Sub
               Dim errors = response.Cart(0).Request.Errors
               If errors IsNot Nothing Then Exit Sub
               ' The new ID and HMAC replace the in-memory pair before SAVE writes them to the
               ' current locale's preference slots.
               lCartID = response.Cart(0).CartId
			lHMAC = response.Cart(0).HMAC
			Globals.gCartIsEmpty = False
			
			SetCart("SAVE")
		End If
	End Sub
	''' <summary>
	''' Looks up one item ID across all merchants with the Medium response group. It sends no
	''' associate tag and does not touch cart state. It returns the reply only when the first Items
	''' entry holds items, and returns Nothing otherwise.
	''' </summary>
	Public Function GetItem(ByVal oASIN As String) As Amazon.ECS.ItemLookupResponse
		Dim iArray(0) As String
		iArray(0) = oASIN
		Dim iresp As Amazon.ECS.ItemLookupResponse = Nothing
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		
		Try
			Dim rqItem = New Amazon.ECS.ItemLookupRequest()
			rqItem.ItemId = iArray
               rqItem.MerchantId = "All"
               rqItem.IncludeReviewsSummary = False
			rqItem.ResponseGroup = New String(0) {"Medium"}

               Dim request = New Amazon.ECS.ItemLookup()
               request.Request = New Amazon.ECS.ItemLookupRequest(0) {rqItem}
               request.AWSAccessKeyId = Globals.accessKeyId
			
			Dim response As Amazon.ECS.ItemLookupResponse
			response = port.ItemLookup(request)

               ' A reply with Items Nothing throws here. The Catch below turns that into a Nothing
               ' result.
               If response.Items.Count > 0 AndAlso response.Items(0).Item IsNot Nothing Then iresp = response
           Catch ex As Exception
			Return iresp
		End Try
		Return iresp
	End Function
	
	''' <summary>
	''' Fetches the stored cart's contents. Without a stored ID, including one cleared for age, it
	''' returns Nothing and makes no service call. It never saves, so reading a cart does not
	''' refresh its stored date.
	''' </summary>
	Public Function GetCart() As Amazon.ECS.CartGetResponse
		Dim cartresp As Amazon.ECS.CartGetResponse = Nothing
		SetCart("GET")
		
		If lCartID = "" Then Return cartresp
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		
           Dim oCart = New Amazon.ECS.CartGetRequest()
           oCart.CartId = lCartID
           oCart.HMAC = lHMAC
		
           Dim request = New Amazon.ECS.CartGet()
		request.AWSAccessKeyId = Globals.accessKeyId
           request.AssociateTag = fAssociateID()
           request.Request = New Amazon.ECS.CartGetRequest(0) {oCart}
		
		Dim response As Amazon.ECS.CartGetResponse
		Try
			response = port.CartGet(request)
		Catch ex As Exception
			Return cartresp
		End Try
		
		If response IsNot Nothing Then
			If response.Cart Is Nothing Then Return cartresp
               Dim errors = response.Cart(0).Request.Errors
               ' Only sets the flag to False when items exist; an empty reply leaves the flag as
               ' it was.
               If response.Cart(0).CartItems IsNot Nothing Then Globals.gCartIsEmpty = False
			
			cartresp = response
		End If
		Return cartresp
	End Function
	''' <summary>
	''' Does the same request and state changes as EmptyCart but discards the reply.
	''' </summary>
	Public Sub ClearCart()
		
		Dim httpBinding = New BasicHttpBinding(BasicHttpSecurityMode.Transport)
		httpBinding.MaxReceivedMessageSize = Integer.MaxValue
		
		Dim port = New Amazon.ECS.AWSECommerceServicePortTypeClient(httpBinding, New EndpointAddress("https://" & Globals.gPrefs.Locale & "/onca/soap?Service=AWSECommerceService"))
		port.ChannelFactory.Endpoint.Behaviors.Add(New AmazonAdsAPI.AmazonSigningEndpointBehavior(Globals.accessKeyId, Globals.secretKey))
		SetCart("GET")
		
		Dim oCart = New Amazon.ECS.CartClearRequest()
		oCart.CartId = lCartID
		oCart.HMAC = lHMAC
		
		Dim request = New Amazon.ECS.CartClear()
		request.AWSAccessKeyId = Globals.accessKeyId
		request.AssociateTag = fAssociateID()
		request.Request = New Amazon.ECS.CartClearRequest(0) {oCart}
		
		Dim response As Amazon.ECS.CartClearResponse
		Try
			response = port.CartClear(request)
		Catch ex As Exception
			Exit Sub
		End Try
		
		If response IsNot Nothing Then
			If response.Cart Is Nothing Then Exit Sub
               Dim errors = response.Cart(0).Request.Errors
               Globals.gCartIsEmpty = True
			SetCart("SAVE")
		End If
	End Sub
	''' <summary>
	''' "GET" loads the current locale's ID, HMAC and date into the fields; any other argument saves
	''' them. For a locale outside the six hosts, GET leaves the fields as they were and skips the
	''' age check, and SAVE stores nothing.
	''' </summary>
	Private Sub SetCart(ByVal oFunction As String)
		Dim CartDat As String = ""
		If oFunction = "GET" Then 'Get carts
			Dim Market As String = Globals.gPrefs.Locale
			
			Select Case Market
				Case "webservices.amazon.com"
					lCartID = Globals.gPrefs.US_CARTID
					lHMAC = Globals.gPrefs.US_HMAC
					CartDat = Globals.gPrefs.US_DATE
				Case "webservices.amazon.co.uk"
					lCartID = Globals.gPrefs.UK_CARTID
					lHMAC = Globals.gPrefs.UK_HMAC
					CartDat = Globals.gPrefs.UK_DATE
				Case "webservices.amazon.fr"
					lCartID = Globals.gPrefs.FR_CARTID
					lHMAC = Globals.gPrefs.FR_HMAC
					CartDat = Globals.gPrefs.FR_DATE
                   Case "webservices.amazon.ca"
                       lCartID = Globals.gPrefs.CA_CARTID
                       lHMAC = Globals.gPrefs.CA_HMAC
                       CartDat = Globals.gPrefs.CA_DATE
                   Case "webservices.amazon.de"
					lCartID = Globals.gPrefs.DE_CARTID
					lHMAC = Globals.gPrefs.DE_HMAC
					CartDat = Globals.gPrefs.DE_DATE
				Case "webservices.amazon.co.jp"
					lCartID = Globals.gPrefs.JP_CARTID
					lHMAC = Globals.gPrefs.JP_HMAC
					CartDat = Globals.gPrefs.JP_DATE
			End Select
			
			If CartDat <> "" Then
				' The stored date is yyyyMMdd. Taking characters 7–8, 5–6 and 1–4 rearranges it to
				' dd-MM-yyyy, matching the pattern set on dtfi.
				CartDat = Mid(CartDat, 7, 2) & "-" & Mid(CartDat, 5, 2) & "-" & Mid(CartDat, 1, 4)
				Dim dtfi As New System.Globalization.DateTimeFormatInfo
				dtfi.ShortDatePattern = "dd-MM-yyyy"
				dtfi.DateSeparator = "-"
				' A stored value that does not parse throws a FormatException here, and no caller
				' in this class catches it.
				Dim OrgDate As Date = Convert.ToDateTime(CartDat, dtfi)
				
				' DateDiff counts calendar-day boundaries. A cart saved 90 days ago gives 90 > 89
				' and is cleared, while one saved 89 days ago is kept. Blank fields make AddToCart
				' create a cart and GetCart return Nothing.
				If DateDiff(DateInterval.Day, OrgDate, Now) > 89 Then 'Delete carts more than 89 days old; Amazon only keeps them for 90 days.
					lCartID = ""
					lHMAC = ""
				End If
			End If
			
		Else 'Save carts
			Dim Market As String = Globals.gPrefs.Locale
			Select Case Market
				Case "webservices.amazon.com"
					Globals.gPrefs.US_CARTID = lCartID
					Globals.gPrefs.US_HMAC = lHMAC
					' Each save stamps today in yyyyMMdd, the format the GET branch parses.
					Globals.gPrefs.US_DATE = Format(Now, "yyyyMMdd")
				Case "webservices.amazon.co.uk"
					Globals.gPrefs.UK_CARTID = lCartID
					Globals.gPrefs.UK_HMAC = lHMAC
					Globals.gPrefs.UK_DATE = Format(Now, "yyyyMMdd")
				Case "webservices.amazon.fr"
					Globals.gPrefs.FR_CARTID = lCartID
					Globals.gPrefs.FR_HMAC = lHMAC
					Globals.gPrefs.FR_DATE = Format(Now, "yyyyMMdd")
                   Case "webservices.amazon.ca"
                       Globals.gPrefs.CA_CARTID = lCartID
                       Globals.gPrefs.CA_HMAC = lHMAC
                       Globals.gPrefs.CA_DATE = Format(Now, "yyyyMMdd")
                   Case "webservices.amazon.de"
					Globals.gPrefs.DE_CARTID = lCartID
					Globals.gPrefs.DE_HMAC = lHMAC
					Globals.gPrefs.DE_DATE = Format(Now, "yyyyMMdd")
				Case "webservices.amazon.co.jp"
					Globals.gPrefs.JP_CARTID = lCartID
					Globals.gPrefs.JP_HMAC = lHMAC
					Globals.gPrefs.JP_DATE = Format(Now, "yyyyMMdd")
			End Select
		End If
	End Sub
	''' <summary>
	''' Maps the locale host to its associate tag string. Any host not listed keeps the US tag set
	''' before the Select.
	''' </summary>
	Private Function fAssociateID() As String
		Dim AssID As String = "ASSOCIATE_TAG_US"
		Dim Market As String = Globals.gPrefs.Locale
		Select Case Market
			Case "webservices.amazon.com"
				AssID = "ASSOCIATE_TAG_US"  'US
			Case "webservices.amazon.co.uk"
				AssID = "ASSOCIATE_TAG_GB"  'GB
			Case "webservices.amazon.fr"
				AssID = "ASSOCIATE_TAG_FR"  'France
               Case "webservices.amazon.ca"
                   AssID = "ASSOCIATE_TAG_CA"  'Canada
               Case "webservices.amazon.de"
                   AssID = "ASSOCIATE_TAG_DE"  'Germany
               Case "webservices.amazon.co.jp"
                   AssID = "ASSOCIATE_TAG_JP"  'Japan
           End Select
           Return AssID
       End Function
   End Class
