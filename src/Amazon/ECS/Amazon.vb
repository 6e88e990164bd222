' Holds help-request and cart data for an XML web service as plain property classes that
' XmlSerializer writes to and reads from XML, in the namespace set on each class. Help carries
' account and marketplace strings, one Shared HelpRequest and any number of Request entries.
' HelpRequest names a topic, a help type and response groups. CartItem holds ids, seller,
' quantity, title and list strings, two Price values and an array of CartItemKeyValuePair
' metadata. Every setter stores its value and then raises PropertyChanged with the property's
' name. The Order numbers fix the sequence in which elements are written and expected.
Namespace Amazon.ECS

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Partial Public Class Help
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing fields for Help, one per property. The XML attributes sit on the properties, so
        ''' XmlSerializer reads and writes through the setters, and each value it loads raises
        ''' PropertyChanged.
        ''' </summary>
        Private marketplaceDomainField As String

        Private aWSAccessKeyIdField As String

        Private subscriptionIdField As String

        Private associateTagField As String

        Private validateField As String

        ''' <summary>
        ''' Written as one Shared element holding a HelpRequest; Nothing leaves the element out.
        ''' </summary>
        Private sharedField As HelpRequest

        ''' <summary>
        ''' Written as zero or more Request elements placed directly inside Help with no wrapping
        ''' element, because the array property uses XmlElementAttribute rather than
        ''' XmlArrayAttribute. An empty or Nothing array writes none.
        ''' </summary>
        Private requestField() As HelpRequest

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MarketplaceDomain() As String
            Get
                Return Me.marketplaceDomainField
            End Get
            Set
                ' The field is set before the event is raised, so a handler reading
                ' MarketplaceDomain already gets the new value. The event fires even when the new
                ' value equals the old one.
                Me.marketplaceDomainField = value
                Me.RaisePropertyChanged("MarketplaceDomain")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AWSAccessKeyId() As String
            Get
                Return Me.aWSAccessKeyIdField
            End Get
            Set
                Me.aWSAccessKeyIdField = value
                ' The string passed must match the property name exactly, since bound listeners
                ' look the property up by it; renaming the property means renaming this literal
                ' too.
                Me.RaisePropertyChanged("AWSAccessKeyId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property SubscriptionId() As String
            Get
                Return Me.subscriptionIdField
            End Get
            Set
                Me.subscriptionIdField = value
                Me.RaisePropertyChanged("SubscriptionId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AssociateTag() As String
            Get
                Return Me.associateTagField
            End Get
            Set
                Me.associateTagField = value
                Me.RaisePropertyChanged("AssociateTag")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Validate() As String
            Get
                Return Me.validateField
            End Get
            Set
                Me.validateField = value
                ' Validate is kept as a string rather than a Boolean, so any text is stored and
                ' written as given.
                Me.RaisePropertyChanged("Validate")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property [Shared]() As HelpRequest
            Get
                Return Me.sharedField
            End Get
            Set
                Me.sharedField = value
                ' Shared is a Visual Basic keyword, so the property is declared in brackets, but
                ' the event and the XML element both use the plain name Shared.
                Me.RaisePropertyChanged("Shared")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Request", Order:=6)>  _
        Public Property Request() As HelpRequest()
            Get
                Return Me.requestField
            End Get
            Set
                ' Only the array reference is replaced; changing an element of the stored array in
                ' place goes through no setter and raises no PropertyChanged.
                Me.requestField = value
                Me.RaisePropertyChanged("Request")
            End Set
        End Property

        ''' <summary>
        ''' Raised by every setter in Help; its argument carries only the property name, never the
        ''' old or new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent with no handlers attached does nothing, so the setters work before
            ' anything subscribes.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Partial Public Class HelpRequest
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing fields for one help request. helpTypeFieldSpecified sits beside helpTypeField
        ''' because an enum field always holds some value and cannot be Nothing.
        ''' </summary>
        Private aboutField As String

        Private helpTypeField As HelpRequestHelpType

        Private helpTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Written as repeated ResponseGroup elements with no wrapper, one per string.
        ''' </summary>
        Private responseGroupField() As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property About() As String
            Get
                Return Me.aboutField
            End Get
            Set
                Me.aboutField = value
                Me.RaisePropertyChanged("About")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property HelpType() As HelpRequestHelpType
            Get
                Return Me.helpTypeField
            End Get
            Set
                ' Setting HelpType leaves HelpTypeSpecified unchanged; unless the caller also sets
                ' HelpTypeSpecified to True, XmlSerializer leaves the HelpType element out, even
                ' for a non-default value.
                Me.helpTypeField = value
                Me.RaisePropertyChanged("HelpType")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HelpTypeSpecified() As Boolean
            Get
                ' XmlIgnoreAttribute keeps this flag out of the XML, but XmlSerializer still reads
                ' it, by the name pattern HelpType plus Specified, to decide whether to write
                ' HelpType, and sets it to True when a HelpType element is read.
                Return Me.helpTypeFieldSpecified
            End Get
            Set
                Me.helpTypeFieldSpecified = value
                Me.RaisePropertyChanged("HelpTypeSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ResponseGroup", Order:=2)>  _
        Public Property ResponseGroup() As String()
            Get
                Return Me.responseGroupField
            End Get
            Set
                Me.responseGroupField = value
                Me.RaisePropertyChanged("ResponseGroup")
            End Set
        End Property

        ''' <summary>
        ''' Each HelpRequest raises its own event, so a change inside the HelpRequest held by
        ''' Help.Shared or Help.Request does not raise Help's PropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Partial Public Class CartItem
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing fields for CartItem; the identifiers and the quantity are all strings, so no
        ''' number format is checked when they are set or read.
        ''' </summary>
        Private cartItemIdField As String

        Private aSINField As String

        Private exchangeIdField As String

        Private merchantIdField As String

        Private sellerIdField As String

        Private sellerNicknameField As String

        Private quantityField As String

        Private titleField As String

        Private productGroupField As String

        Private listOwnerField As String

        Private listTypeField As String

        Private metaDataField() As CartItemKeyValuePair

        ''' <summary>
        ''' Price and ItemTotal share the Price type and are written as separate elements; nothing
        ''' here keeps one in step with the other or with Quantity.
        ''' </summary>
        Private priceField As Price

        Private itemTotalField As Price

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CartItemId() As String
            Get
                Return Me.cartItemIdField
            End Get
            Set
                Me.cartItemIdField = value
                Me.RaisePropertyChanged("CartItemId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ASIN() As String
            Get
                Return Me.aSINField
            End Get
            Set
                Me.aSINField = value
                Me.RaisePropertyChanged("ASIN")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ExchangeId() As String
            Get
                Return Me.exchangeIdField
            End Get
            Set
                Me.exchangeIdField = value
                Me.RaisePropertyChanged("ExchangeId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property MerchantId() As String
            Get
                Return Me.merchantIdField
            End Get
            Set
                Me.merchantIdField = value
                Me.RaisePropertyChanged("MerchantId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property SellerId() As String
            Get
                Return Me.sellerIdField
            End Get
            Set
                Me.sellerIdField = value
                Me.RaisePropertyChanged("SellerId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SellerNickname() As String
            Get
                Return Me.sellerNicknameField
            End Get
            Set
                Me.sellerNicknameField = value
                Me.RaisePropertyChanged("SellerNickname")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                ' Quantity is text, so a value such as "2" or "two" is stored and written
                ' unchanged; any arithmetic must parse it first.
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ProductGroup() As String
            Get
                Return Me.productGroupField
            End Get
            Set
                Me.productGroupField = value
                Me.RaisePropertyChanged("ProductGroup")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ListOwner() As String
            Get
                Return Me.listOwnerField
            End Get
            Set
                Me.listOwnerField = value
                Me.RaisePropertyChanged("ListOwner")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ListType() As String
            Get
                Return Me.listTypeField
            End Get
            Set
                Me.listTypeField = value
                Me.RaisePropertyChanged("ListType")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=11),  _
         System.Xml.Serialization.XmlArrayItemAttribute("KeyValuePair", IsNullable:=false)>  _
        Public Property MetaData() As CartItemKeyValuePair()
            Get
                ' The array is written inside one MetaData element with a KeyValuePair child per
                ' entry. With IsNullable:=False a Nothing entry writes no child instead of a
                ' nil-marked one, so a round trip drops such entries; a Nothing array writes no
                ' MetaData element at all.
                Return Me.metaDataField
            End Get
            Set
                Me.metaDataField = value
                Me.RaisePropertyChanged("MetaData")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Price() As Price
            Get
                Return Me.priceField
            End Get
            Set
                ' Only replacing the Price object raises PropertyChanged here; changes made inside
                ' the stored Price object do not raise CartItem's event.
                Me.priceField = value
                Me.RaisePropertyChanged("Price")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property ItemTotal() As Price
            Get
                Return Me.itemTotalField
            End Get
            Set
                Me.itemTotalField = value
                Me.RaisePropertyChanged("ItemTotal")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
