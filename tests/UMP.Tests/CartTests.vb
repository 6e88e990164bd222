Imports System.IO
Imports XPTable.Events

''' <summary>
''' What the product-service tests share: a fresh cart in one locale, offers of the stand-in's
''' catalog (stubs/ServiceStandIn/catalog.txt), controls by name and a look at pictures.
''' </summary>
Friend Module Shop

    ''' <summary>
    ''' PureTones is found in the cart by ASIN "B00SINE001" and shows as "The Sine Waves / Pure
    ''' Tones" at $11.99. ToneSampler shows as "Various Artists / Tone Sampler" at $7.49. The
    ''' subtotals asserted below are sums of these two prices.
    ''' </summary>
    Friend Const PureTones As String = "OL1-B00SINE001-STANDIN"
    Friend Const ToneSampler As String = "OL1-B00TONE005-STANDIN"

    ''' <summary>Locale France with no stored cart, so the next AddToCart creates one.</summary>
    Friend Sub FreshCart()
        ' Clearing the stored cart id, HMAC and date for the French locale is what makes the next
        ' add start a new cart. The first test checks that FR_CARTID is filled in after that add.
        gPrefs.Locale = "webservices.amazon.fr"
        gPrefs.FR_CARTID = ""
        gPrefs.FR_HMAC = ""
        gPrefs.FR_DATE = ""
    End Sub

    Friend Function Offer(ByVal offerListingId As String) As UMP.Amazon.ECS.Offer
        ' The offer carries nothing but one listing id, so every title and price the cart shows
        ' comes from the service's reply.
        Return New UMP.Amazon.ECS.Offer With {.OfferListing = {New UMP.Amazon.ECS.OfferListing With {.OfferListingId = offerListingId}}}
    End Function

    Friend Function Ctl(ByVal form As Form, ByVal name As String) As Control
        ' Find with True also searches nested containers. Single throws when the name is missing
        ' or occurs twice, so a renamed or duplicated control fails the test at once.
        Return form.Controls.Find(name, True).Single()
    End Function

    ''' <summary>The stand-in's covers have white lettering; the default picture is plain grey.</summary>
    Friend Function HasWhite(ByVal picture As Image) As Boolean
        ' Copying into a new Bitmap allows GetPixel on any Image. Every second pixel in each
        ' direction is sampled, a quarter of the picture. The first pixel with all three channels
        ' above 200 ends the scan.
        Dim bmp As New Bitmap(picture)
        For x = 0 To bmp.Width - 1 Step 2
            For y = 0 To bmp.Height - 1 Step 2
                Dim c = bmp.GetPixel(x, y)
                If c.R > 200 AndAlso c.G > 200 AndAlso c.B > 200 Then Return True
            Next
        Next
        Return False
    End Function

End Module

Public Class CartTests

    ''' <summary>A fresh cart holding the offers, and the Cart window shown over it.</summary>
    Private Shared Function OpenCart(ParamArray offers() As String) As Form
        ' Each offer goes through a new AmazonCart, yet all of them land in one cart, because the
        ' first add stores the cart id in gPrefs.
        FreshCart()
        For Each o In offers
            Call New UMP.AmazonCart().AddToCart(Offer(o))
        Next
        ' A window left open would not load the new cart.
        DefaultForm("Cart").Close()
        Dim cart = DefaultForm("Cart")
        cart.Show()
        Return cart
    End Function

    Private Shared Function Rows(ByVal cart As Form) As IList(Of XPTable.Models.Row)
        ' The rows are read by reflection from the window's private table model. Cell 0 is the
        ' remove cell that the tests click. Cells 1 to 3 hold the title, price and quantity.
        Return CType(GetField(cart, "_TableModel1"), XPTable.Models.TableModel).Rows
    End Function

    <Fact>
    Public Sub AmazonCartCreatesAddsChangesAndEmptiesACart()
        Ui(Sub()
               FreshCart()
               Dim amzn As New UMP.AmazonCart
               ' Nothing is returned before any add, since no cart id is stored yet.
               Assert.Null(amzn.GetCart())
               amzn.AddToCart(Offer(PureTones))
               Assert.NotEqual("", gPrefs.FR_CARTID)
               amzn.AddToCart(Offer(ToneSampler))
               amzn.AddToCart(Offer(PureTones))
               Dim cart = amzn.GetCart().Cart(0)
               Assert.Equal("$31.47", cart.SubTotal.FormattedPrice)
               ' The same offer added twice becomes one line with quantity 2, not two lines: 2 ×
               ' 11.99 + 7.49 = 31.47.
               Dim line = cart.CartItems.CartItem.Single(Function(i) i.ASIN = "B00SINE001")
               Assert.Equal("2", line.Quantity)

               ' The quantity given is the new one, not an amount taken off.
               Assert.Equal("$19.48", amzn.RemoveFromCart(line.CartItemId, 1).Cart(0).SubTotal.FormattedPrice)
               ' The new quantity 1 gives 11.99 + 7.49 = 19.48. Reading the cart again shows that
               ' the change reached the service and is not only in the reply.
               Assert.Equal("$19.48", amzn.GetCart().Cart(0).SubTotal.FormattedPrice)

               gCartIsEmpty = False
               Assert.Null(amzn.EmptyCart().Cart(0).CartItems)
               Assert.True(gCartIsEmpty)
               Assert.Null(amzn.GetCart().Cart(0).CartItems)

               ' An offer the service refuses adds nothing, so the cart stays empty.
               amzn.AddToCart(Offer("OL1-B00NONE000-STANDIN"))
               Assert.True(gCartIsEmpty)
           End Sub)
    End Sub

    <Fact>
    Public Sub CartWindowListsTheItemAndTakesOnlyAWholePositiveQuantity()
        Ui(Sub()
               Dim cart = OpenCart(PureTones)
               Assert.Equal({"The Sine Waves / Pure Tones", "$11.99", "1"}, Rows(cart).Single().Cells.Skip(1).Take(3).Select(Function(c) c.Text))
               Assert.Equal("Subtotal: $11.99", Ctl(cart, "lblSubTotal").Text)

               ' The typed text goes into a TextCellEditor for row 0, column 3 (the quantity), and
               ' the private EditingStopped handler runs while every message box is answered OK.
               ' The lambda returns the messages shown, whether the edit was cancelled and the
               ' editor's text afterwards.
               Dim edit = Function(typed As String)
                              Dim editor As New XPTable.Editors.TextCellEditor()
                              editor.TextBox.Text = typed
                              Dim args As New CellEditEventArgs(0, 3, editor)
                              Dim seen = AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(cart, "Table1_EditingStopped", GetField(cart, "_Table1"), args))
                              Return (seen, args.Cancel, editor.TextBox.Text)
                          End Function

               Const notWhole = "Invalid Quantity: The value you entered is not a valid number. Please use only whole numbers for a quantity."
               Const notPositive = "Modify Quantities: You cannot enter a negative number or zero. To remove the item, click the red X to the left of the item."
               ' ".5" gets the not-positive message rather than not-whole, because its whole part
               ' is 0. In the same way, "2.7" below becomes 2.
               For Each refused In {("abc", notWhole), ("0", notPositive), ("-1", notPositive), (".5", notPositive)}
                   Dim r = edit(refused.Item1)
                   Assert.Equal({refused.Item2}, r.seen)
                   Assert.True(r.Cancel, refused.Item1)
               Next
               ' None of the refused edits changed the quantity held by the service.
               Assert.Equal("1", New UMP.AmazonCart().GetCart().Cart(0).CartItems.CartItem(0).Quantity)

               ' A decimal is cut to its whole part, which is sent as the new quantity.
               Dim taken = edit("2.7")
               Assert.Empty(taken.seen)
               Assert.False(taken.Cancel)
               Assert.Equal("2", taken.Text)
               ' 2 × 11.99 = 23.98.
               Assert.Equal("Subtotal: $23.98", Ctl(cart, "lblSubTotal").Text)
               Assert.Equal("2", New UMP.AmazonCart().GetCart().Cart(0).CartItems.CartItem(0).Quantity)
               cart.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub CartWindowRemovesItemsAndClosesWhenTheCartIsEmpty()
        Ui(Sub()
               Dim cart = OpenCart(PureTones, ToneSampler)
               Dim table = GetField(cart, "_Table1")
               ' Clicking cell (0, 0) removes the first row, PureTones. That leaves ToneSampler
               ' alone at $7.49.
               Dim seen = AnswerMessageBoxes(DialogResult.Yes, Sub() CallPrivate(cart, "Table1_CellClick", table, New CellMouseEventArgs(0, 0)))
               Assert.Equal({"Remove Item From Cart: Are you sure you want to remove 'The Sine Waves / Pure Tones' from your cart?"}, seen)
               Assert.Equal("Various Artists / Tone Sampler", Rows(cart).Single().Cells(1).Text)
               Assert.Equal("Subtotal: $7.49", Ctl(cart, "lblSubTotal").Text)

               seen = AnswerMessageBoxes(DialogResult.Yes, Sub() CallPrivate(cart, "Table1_CellClick", table, New CellMouseEventArgs(0, 0)))
               ' Removing the last item shows the confirmation and then the empty-cart notice, and
               ' closes the window.
               Assert.Equal(2, seen.Count)
               Assert.EndsWith(": Your cart is empty", seen(1))
               Assert.True(cart.IsDisposed)

               cart = OpenCart(PureTones)
               ' Empty Cart asks first, then reports the cart emptied and closes the window. Only
               ' then does the service hold no items.
               seen = AnswerMessageBoxes(DialogResult.Yes, Sub() CallPrivate(cart, "picEmpty_Click", cart, EventArgs.Empty))
               Assert.Equal("Empty Cart?: Are you sure you want to remove all of the items in your shopping cart?", seen(0))
               Assert.EndsWith(": Your shopping cart has been emptied.", seen(1))
               Assert.True(cart.IsDisposed)
               Assert.Null(New UMP.AmazonCart().GetCart().Cart(0).CartItems)
           End Sub)
    End Sub

    <Fact>
    Public Sub CheckoutOpensThePurchaseAddressInTheBrowser()
        ' The address is caught inside Ui so that it can be checked after the UI work is done.
        Dim url As String = Nothing
        Ui(Sub()
               Dim cart = OpenCart(PureTones)
               ' lURL is read before the click because checkout disposes the window.
               url = CStr(GetField(cart, "lURL"))
               Dim seen = AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(cart, "btnCheckout_Click", cart, EventArgs.Empty))
               Assert.StartsWith("Proceed To Checkout: ", seen.Single())
               Assert.True(cart.IsDisposed)
               Assert.True(gCartIsEmpty)
           End Sub)
        ' FR_CARTID still holds the id after checkout, and the purchase address starts with the
        ' merge page for that cart.
        Assert.StartsWith("https://www.amazon.fr/gp/cart/aws-merge.html?cart-id=" & gPrefs.FR_CARTID, url)
        Dim log = Environment.GetEnvironmentVariable("UMP_BROWSER_LOG")
        Dim until = DateTime.Now.AddSeconds(30)
        ' The log named by UMP_BROWSER_LOG is polled every 100 ms, for up to 30 seconds, until the
        ' address appears in it as a whole line. The browser may write the log after the click has
        ' returned.
        While Not (File.Exists(log) AndAlso File.ReadAllLines(log).Contains(url)) AndAlso DateTime.Now < until
            Threading.Thread.Sleep(100)
        End While
        ' Checked once more after the wait, so a timeout fails with the address and the log's
        ' lines shown.
        Assert.Contains(url, File.ReadAllLines(log))
    End Sub

End Class
