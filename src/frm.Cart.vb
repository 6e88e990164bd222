' Shows the shopping cart in an XPTable grid and lets the user remove lines, change quantities,
' empty the cart or go to checkout. LoadCart fetches the cart through AmazonCart, looks up each
' item for its display name and fills five columns: remove icon, title, price, quantity and a
' hidden CartItemId. The click and edit handlers depend on that column order. Each change is sent
' through AmazonCart, and the subtotal label is refreshed from the response rather than
' recomputed. Setting RefreshCart marks the cart as changed, and the tRefresh timer reloads it on
' its next tick.
Imports XPTable.Models

Public Class Cart
    Private gradientRenderer As XPTable.Renderers.GradientHeaderRenderer
    ''' <summary>
    ''' Purchase link taken from the last loaded cart; the checkout button opens it.
    ''' </summary>
    Private lURL As String
    Dim toolTip As New System.Windows.Forms.ToolTip()
    ''' <summary>
    ''' Set through RefreshCart and cleared by tRefresh_Tick just before it reloads the grid.
    ''' </summary>
    Private lChanged As Boolean
    '-------------------------------------------------------------------------------
    ' Name:	    Cart.Cart_FormClosing()
    '
    ' Type:	    Private
    '
    ' Purpose:	Disposes this form When the form is closed.
    '-------------------------------------------------------------------------------
    Private Sub Cart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    '=============================================================================
    ' Name:     Cart.Cart_Load()
    '
    ' Type:	    Private
    '
    ' Purpose:	Initializes components of this form.
    '-------------------------------------------------------------------------------
    Private Sub Cart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'set up the tooltip
        toolTip.UseFading = True
        toolTip.SetToolTip(btnCheckout, "Proceed To The Amazon Website To Complete Your Order")
        toolTip.SetToolTip(picEmpty, "Empty Your Shopping Cart")
        toolTip.SetToolTip(btnClose, "Close Your Shopping Cart")

        LoadCart()

    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from the cart as fetched now, so it can be called again at any time,
    ''' as the refresh timer does.
    ''' </summary>
    Private Sub LoadCart()
        Dim amzn As New AmazonCart
        Dim artist As String = ""
        Dim lItem As Amazon.ECS.ItemLookupResponse
        Dim itemImageColumn As XPTable.Models.ImageColumn
        Dim itemTextColumn As XPTable.Models.TextColumn
        Dim priceColumn As XPTable.Models.TextColumn
        Dim qtyColumn As XPTable.Models.TextColumn
        Dim cartItemIdColumn As XPTable.Models.TextColumn

        'Clear the table of all of the rows
        TableModel1.Rows.Clear()

        'Get the contents of the cart
        Dim myCart As Amazon.ECS.CartGetResponse = amzn.GetCart

        ' This check comes before BeginUpdate, so closing here leaves no table update pending.
        If myCart.Cart(0).CartItems Is Nothing Then
            MsgBox("Your cart is empty")
            Me.Close()
            Exit Sub
        End If

        'Build The Table
        Table1.BeginUpdate()

        'Add columns
        itemImageColumn = New XPTable.Models.ImageColumn("", 25)
        itemImageColumn.DrawText = False
        itemImageColumn.Editable = False
        itemImageColumn.ToolTipText = "Remove Item From Cart"

        itemTextColumn = New XPTable.Models.TextColumn("Items In Cart", 375)
        itemTextColumn.Editable = False

        priceColumn = New XPTable.Models.TextColumn("Price", 50)
        priceColumn.Editable = False
        priceColumn.Alignment = XPTable.Models.ColumnAlignment.Right

        qtyColumn = New XPTable.Models.TextColumn("Qty", 30)
        ' Only this column is left editable, so EditingStopped only ever sees quantity edits.
        qtyColumn.Alignment = XPTable.Models.ColumnAlignment.Right

        ' This column holds the CartItemId. It is hidden, but edits and removals read
        ' it from cell 4.
        cartItemIdColumn = New XPTable.Models.TextColumn("", 25)
        cartItemIdColumn.Visible = False
        cartItemIdColumn.Editable = False

        'set up the headerrenderer
        gradientRenderer = New XPTable.Renderers.GradientHeaderRenderer
        Table1.HeaderRenderer = gradientRenderer

        ' The column model is rebuilt on every load, and its order fixes the cell indexes 0 to 4
        ' that the handlers read.
        Table1.ColumnModel = New XPTable.Models.ColumnModel( _
            New XPTable.Models.Column() {itemImageColumn, itemTextColumn, _
                priceColumn, qtyColumn, cartItemIdColumn})

        lURL = myCart.Cart(0).PurchaseURL

        For Each Item As Amazon.ECS.CartItem In myCart.Cart(0).CartItems.CartItem
            ' One item lookup per cart line, only to get the name shown beside the title.
            lItem = amzn.GetItem(Item.ASIN)

            ' The display name comes from Artist first, then Creator, then Author, and falls back
            ' to fixed text if none is present. Each line starts blank, as the first one does.
            artist = ""
            ' If Artist exists but its first entry is Nothing, the name stays blank and Creator
            ' and Author are not tried; a Creator without a value also stays blank. With no Artist
            ' or Creator and an Author "A", the row reads "A / Title"; with none of the three, it
            ' reads "Artist Not Available / Title".
            If Not lItem.Items(0).Item(0).ItemAttributes.Artist Is Nothing Then
                If Not lItem.Items(0).Item(0).ItemAttributes.Artist(0) Is Nothing Then
                    artist = lItem.Items(0).Item(0).ItemAttributes.Artist(0)
                End If
            ElseIf Not lItem.Items(0).Item(0).ItemAttributes.Creator Is Nothing Then
                If lItem.Items(0).Item(0).ItemAttributes.Creator(0).Value IsNot Nothing Then
                    artist = lItem.Items(0).Item(0).ItemAttributes.Creator(0).Value
                End If
            ElseIf Not lItem.Items(0).Item(0).ItemAttributes.Author Is Nothing Then
                artist = lItem.Items(0).Item(0).ItemAttributes.Author(0)
            Else
                artist = "Artist Not Available"
            End If

            'add the item to the table
            TableModel1.Rows.Add(New XPTable.Models.Row())
            ' Each new row is the last one, so Count - 1 addresses it while its five cells are
            ' added in column order.
            TableModel1.Rows.Item(TableModel1.Rows.Count - 1).Cells.Add(New Cell("", My.Resources.X))
            TableModel1.Rows.Item(TableModel1.Rows.Count - 1).Cells.Add(New Cell(artist & " / " & Item.Title))
            TableModel1.Rows.Item(TableModel1.Rows.Count - 1).Cells.Add(New Cell(Item.Price.FormattedPrice))
            TableModel1.Rows.Item(TableModel1.Rows.Count - 1).Cells.Add(New Cell(Item.Quantity))
            TableModel1.Rows.Item(TableModel1.Rows.Count - 1).Cells.Add(New Cell(Item.CartItemId))
        Next

        Table1.TableModel.RowHeight = 21

        Table1.EndUpdate()

        lblSubTotal.Text = String.Format("Subtotal: {0}", myCart.Cart(0).SubTotal.FormattedPrice)

    End Sub

    ''' <summary>
    ''' Handles clicks on the remove icon in column 0; the prompt names the line by its title text
    ''' in cell 1.
    ''' </summary>
    Private Sub Table1_CellClick(ByVal sender As Object, ByVal e As XPTable.Events.CellMouseEventArgs) Handles Table1.CellClick
        Dim amzn As AmazonCart
        Dim myCart As Amazon.ECS.CartModifyResponse
        ' 0 = Button to remove item From cart

        If e.Column = 0 Then
            If MsgBox("Are you sure you want to remove '" & Table1.TableModel.Rows(e.Row).Cells.Item(1).Text & "' from your cart?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Remove Item From Cart") = MsgBoxResult.Yes Then

                amzn = New AmazonCart
                ' Quantity 0 is sent with the hidden CartItemId from cell 4.
                myCart = amzn.RemoveFromCart(Table1.TableModel.Rows(e.Row).Cells.Item(4).Text, 0)
                ' When the response shows no items left, the form closes instead of updating the
                ' grid.
                If myCart.Cart(0).CartItems Is Nothing Then
                    MsgBox("Your cart is empty")
                    Me.Close()
                    Exit Sub
                End If

                ' Only the clicked row is dropped locally; the grid is not reloaded, and the
                ' subtotal comes from the modify response.
                TableModel1.Rows.Remove(Table1.TableModel.Rows(e.Row))
                lblSubTotal.Text = String.Format("Subtotal: {0}", myCart.Cart(0).SubTotal.FormattedPrice)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Validates a typed quantity and sends it to the cart only when it is a whole number of at
    ''' least 1 and differs from the shown value.
    ''' </summary>
    Private Sub Table1_EditingStopped(ByVal sender As Object, ByVal e As XPTable.Events.CellEditEventArgs) Handles Table1.EditingStopped
        Dim newQuantity As Integer
        Dim strQuantity As String = ""
        Dim ctlitem As XPTable.Editors.TextCellEditor
        Dim amzn As AmazonCart
        Dim myCart As Amazon.ECS.CartModifyResponse

        'strQuantity contains what the user typed in
        ctlitem = e.Editor
        strQuantity = ctlitem.TextBox.Text

        'Check to see if the quantity entered is valid. If it is, update the shopping cart,
        'otherwise, cancel the edit operation.
        If strQuantity IsNot Nothing Then
            If IsNumeric(strQuantity) Then
                ' A decimal entry is cut at the point: "2.7" becomes 2, while ".5" becomes "" and
                ' then "0", which the check below rejects.
                If strQuantity.Contains(".") Then
                    'don't allow users to enter in decimal points when updating
                    Dim strSplit As String() = Microsoft.VisualBasic.Split(strQuantity, ".")
                    strQuantity = strSplit(0)
                    If strQuantity = "" Then strQuantity = "0"
                    ctlitem.TextBox.Text = strQuantity
                End If
                newQuantity = CInt(strQuantity)
                ' Zero and negative entries such as "-3" are rejected here with a pointer to the
                ' remove icon.
                If newQuantity < 1 Then
                    MsgBox("You cannot enter a negative number or zero. To remove the item, click the red X to the left of the item.", MsgBoxStyle.Exclamation, "Modify Quantities")
                ElseIf CInt(Table1.TableModel.Rows(e.Row).Cells.Item(3).Text) <> newQuantity Then
                    amzn = New AmazonCart
                    ' The same call used for removal, with the new quantity in place of 0.
                    myCart = amzn.RemoveFromCart(Table1.TableModel.Rows(e.Row).Cells.Item(4).Text, newQuantity)
                    lblSubTotal.Text = String.Format("Subtotal: {0}", myCart.Cart(0).SubTotal.FormattedPrice)
                    ' Leaving here skips the cancel below, so the typed value stays in the cell.
                    Exit Sub
                End If
            Else
                MsgBox("The value you entered is not a valid number. Please use only whole numbers for a quantity.", MsgBoxStyle.Exclamation, "Invalid Quantity")
            End If
        End If

        ' Reached for every rejected or unchanged entry.
        e.Cancel = True

    End Sub

    Private Sub picEmpty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEmpty.Click
        Dim amzn As AmazonCart
        Dim myCart As Amazon.ECS.CartClearResponse

        'Get confirmation from the user that they really want to empty the cart
        If MsgBox("Are you sure you want to remove all of the items in your shopping cart?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Empty Cart?") = MsgBoxResult.Yes Then
            'empty the cart
            amzn = New AmazonCart
            ' The form closes only when the response shows no items; otherwise it stays open with
            ' the grid as it was.
            myCart = amzn.EmptyCart()
            If myCart.Cart(0).CartItems Is Nothing Then
                MsgBox("Your shopping cart has been emptied.")
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub btnCheckout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckout.Click
        If MsgBox("UMP! will now open up your default browser and take you to Amazon to complete your order.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Proceed To Checkout") = MsgBoxResult.Ok Then
            ' Opens the purchase link with xdg-open, then sets the shared gCartIsEmpty flag before
            ' the form closes.
            System.Diagnostics.Process.Start("xdg-open", lURL)
            gCartIsEmpty = True
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the setter does work: it flags the cart so the timer reloads it.
    ''' </summary>
    Public Property RefreshCart() As Boolean
        Get
        End Get
        Set(ByVal value As Boolean)
            lChanged = value
        End Set
    End Property

    Private Sub tRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tRefresh.Tick
        ' Clearing the flag before LoadCart gives one reload per request, however many ticks pass.
        If lChanged = True Then
            lChanged = False
            LoadCart()
        End If
    End Sub
End Class
