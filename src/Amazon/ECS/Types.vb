Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Amazon.ECS
    
    ''' <summary>
    ''' Echo of the request that a reply carries under OperationRequest. The program reads nothing
    ''' from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class OperationRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event, because the class has no settable member. A
        ''' handler attached here fires only if a derived class calls RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class or a derived class can announce a change. Every setter in
        ''' the classes below follows the same order: store the field first, then call this method
        ''' with the property's own name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null check is needed.
            ' Handlers run one after another on the caller's thread, and an exception thrown by
            ' one of them reaches the code that made the assignment.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The Request element of a reply (Items, Cart, Lists ...). Errors is Nothing when the reply
    ''' has no Errors element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Request
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts as Nothing. While reading, XmlSerializer collects every Error child found under
        ''' Errors, in document order, and assigns the finished array through the setter.
        ''' </summary>
        Private errorsField() As ErrorsError
        
        ''' <summary>
        ''' Wrapped list: Errors holds one Error child per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0), _
         System.Xml.Serialization.XmlArrayItemAttribute("Error", IsNullable:=false)> _
        Public Property Errors() As ErrorsError()
            Get
                ' Returns the stored array itself, not a copy. A caller that overwrites one of its
                ' slots changes this object without any PropertyChanged event being raised.
                Return Me.errorsField
            End Get
            Set
                ' The field is written before the event is raised, so a handler that reads Errors
                ' back already sees the new array.
                Me.errorsField = value
                ' Raised on every assignment, even when the same array or Nothing is assigned
                ' again. The string must equal the property name exactly, because listeners match
                ' changes by that name.
                Me.RaisePropertyChanged("Errors")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer maps only public fields and properties, so this event plays no part in
        ''' reading or writing the Request element.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shares the pattern of every class in this namespace: one protected raiser per class,
        ''' called by that class's setters and by nothing else here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is built on each call, so a handler may keep the
            ' arguments it receives.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' ErrorsError is the item type of Request.Errors. With AnonymousType it gets no schema type
    ''' name of its own, and the Error element name comes from the XmlArrayItemAttribute on Errors.
    ''' It has no members, so reading an Error element skips all of its content, and writing one
    ''' produces an empty Error element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ErrorsError
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' There is no property to change, so nothing here raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Kept so that a derived class that adds members can notify through the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' When no handler is attached, RaiseEvent does nothing.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A money amount as the service formats it for display, for example "$9.99".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Price
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the element text exactly as received, with currency sign and separators. Nothing
        ''' here parses it, so a caller that needs a number has to parse the text itself. Price is a
        ''' named schema type (no AnonymousType), so other elements can use it as their type.
        ''' </summary>
        Private formattedPriceField As String
        
        ''' <summary>
        ''' Once one member of a class uses Order, XmlSerializer requires Order on every element
        ''' member of that class. A member added later therefore needs an Order number too, or
        ''' building the serializer fails with InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FormattedPrice() As String
            Get
                ' Nothing when the reply has no FormattedPrice element.
                Return Me.formattedPriceField
            End Get
            Set
                ' Any string is accepted; neither its format nor its length is checked.
                Me.formattedPriceField = value
                ' The name passed here must match the property, or a bound listener would refresh
                ' the wrong value or none.
                Me.RaisePropertyChanged("FormattedPrice")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the FormattedPrice setter in this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called after the field has already changed, never before.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender passed is this Price instance, so a handler watching many prices can tell
            ' which one changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A picture of an item; URL is the address the image host serves it from.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Image
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The address is kept as plain text and is not checked as a URI. It stays Nothing when the
        ''' URL element is missing.
        ''' </summary>
        Private uRLField As String
        
        ''' <summary>
        ''' No name is given in this attribute, so the element name comes from the property name
        ''' URL. Renaming the property would rename the XML element unless the name is then written
        ''' into the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property URL() As String
            Get
                ' Hands back the stored string reference; strings are immutable, so the caller
                ' cannot change this field through it.
                Return Me.uRLField
            End Get
            Set
                ' An assignment of Nothing is stored as is; the element is then left out when the
                ' object is written.
                Me.uRLField = value
                ' Raised even when the new address equals the old one.
                Me.RaisePropertyChanged("URL")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from the URL setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same raiser as in the other classes, so handlers can be written once for all of them.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Runs synchronously, so a slow handler delays the deserializer or any caller that
            ' assigns URL.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One product found by ItemSearch or ItemLookup. Each part is Nothing when the reply leaves
    ''' its element out, which depends on the response groups asked for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Item
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The ASIN element's text, kept unchanged. The other members of Item can each be absent
        ''' while this one is present, so code that handles an Item should check every part before
        ''' use.
        ''' </summary>
        Private aSINField As String
        
        ''' <summary>
        ''' MediumImage and LargeImage both use the Image type but read separate elements. Either
        ''' one can be Nothing while the other is set.
        ''' </summary>
        Private mediumImageField As Image
        
        Private largeImageField As Image
        
        ''' <summary>
        ''' Kept apart from the two single-image fields: this one holds the wrapped ImageSet list.
        ''' </summary>
        Private imageSetsField() As ImageSet
        
        ''' <summary>
        ''' Nothing when the ItemAttributes element is left out of the reply.
        ''' </summary>
        Private itemAttributesField As ItemAttributes
        
        ''' <summary>
        ''' A reference to the Offers wrapper. Its own Offer array can still be Nothing when the
        ''' wrapper is present but has no Offer children.
        ''' </summary>
        Private offersField As Offers
        
        ''' <summary>
        ''' Orders 0 to 5 fix the sequence in which XmlSerializer writes these elements: ASIN,
        ''' MediumImage, LargeImage, ImageSets, ItemAttributes, Offers. Changing a number changes
        ''' that sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ASIN() As String
            Get
                ' Returns Nothing when the element is absent; an empty ASIN element reads back as
                ' an empty string.
                Return Me.aSINField
            End Get
            Set
                ' Stores the value unchanged; leading or trailing blanks are not trimmed.
                Me.aSINField = value
                Me.RaisePropertyChanged("ASIN")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 puts MediumImage right after ASIN when an Item is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MediumImage() As Image
            Get
                Return Me.mediumImageField
            End Get
            Set
                ' Stores the reference, not a copy; later changes made through that Image object
                ' show here without any event from Item.
                Me.mediumImageField = value
                ' Only the replacement of the whole Image raises this event; a change to its URL
                ' raises the event of the Image instead.
                Me.RaisePropertyChanged("MediumImage")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2. Uses the same Image type as MediumImage, but reads a separate element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LargeImage() As Image
            Get
                Return Me.largeImageField
            End Get
            Set
                Me.largeImageField = value
                ' Raised with the name LargeImage, so a listener can tell it apart from a change
                ' to MediumImage.
                Me.RaisePropertyChanged("LargeImage")
            End Set
        End Property
        
        ''' <summary>
        ''' Wrapped list: ImageSets holds one ImageSet child per entry. An empty ImageSets element
        ''' reads back as an empty array, a missing one as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3), _
         System.Xml.Serialization.XmlArrayItemAttribute("ImageSet", IsNullable:=false)> _
        Public Property ImageSets() As ImageSet()
            Get
                ' Returns the array itself; refilling its slots raises no event on this Item.
                Return Me.imageSetsField
            End Get
            Set
                ' An empty array and Nothing are written differently: the empty array gives an
                ' empty ImageSets element, while Nothing leaves the element out.
                Me.imageSetsField = value
                Me.RaisePropertyChanged("ImageSets")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4; ItemAttributes is a single element, not a list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ItemAttributes() As ItemAttributes
            Get
                Return Me.itemAttributesField
            End Get
            Set
                Me.itemAttributesField = value
                ' Raised when the whole ItemAttributes object is replaced, not when one of its own
                ' members changes.
                Me.RaisePropertyChanged("ItemAttributes")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 5 makes Offers the last element that Item writes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Offers() As Offers
            Get
                Return Me.offersField
            End Get
            Set
                Me.offersField = value
                ' Handlers of this event see the new Offers object through the getter, because the
                ' field is set first.
                Me.RaisePropertyChanged("Offers")
            End Set
        End Property
        
        ''' <summary>
        ''' The only event of Item; nested objects have events of their own, and they are not
        ''' forwarded here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by all six setters of this class, each with its own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' An exception from a handler reaches the setter's caller after the field has already
            ' changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' ImageSet is the item type of Item.ImageSets. It has no members, so each ImageSet element
    ''' reads back as an empty object, but the count of entries still matches the number of ImageSet
    ''' elements in the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ImageSet
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in ImageSet raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Left for derived classes, since ImageSet has no setter of its own.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler has been attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Descriptive fields of an item. Artist, Author and Creator repeat (one element per name),
    ''' so each is an array that is Nothing when the reply has none.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemAttributes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One entry per Artist element, in document order. For example, two Artist elements with
        ''' the texts A and B read back as an array of two strings, A then B.
        ''' </summary>
        Private artistField() As String
        
        ''' <summary>
        ''' Same rule as Artist: one string per Author element, and Nothing when there is none.
        ''' </summary>
        Private authorField() As String
        
        ''' <summary>
        ''' Holds objects instead of strings, because each Creator entry is read through its own
        ''' text-bound Value property.
        ''' </summary>
        Private creatorField() As ItemAttributesCreator
        
        ''' <summary>
        ''' A single string; when the reply carries the Title element more than once, only one value
        ''' can be kept here.
        ''' </summary>
        Private titleField As String
        
        ''' <summary>
        ''' Naming the element and using an array type makes the list unwrapped: the Artist elements
        ''' sit directly under ItemAttributes, with no enclosing element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Artist", Order:=0)>  _
        Public Property Artist() As String()
            Get
                ' Returns Nothing, not an empty array, when the reply has no Artist element, so
                ' callers must check for Nothing before taking the length.
                Return Me.artistField
            End Get
            Set
                Me.artistField = value
                ' Raised when the whole array is replaced; changing a single name inside the array
                ' raises nothing.
                Me.RaisePropertyChanged("Artist")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 puts all Author elements after all Artist elements when an ItemAttributes object
        ''' is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Author", Order:=1)>  _
        Public Property Author() As String()
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
                Me.RaisePropertyChanged("Author")
            End Set
        End Property
        
        ''' <summary>
        ''' Creator elements map to ItemAttributesCreator objects; each Creator element read becomes
        ''' one array entry.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Creator", Order:=2)>  _
        Public Property Creator() As ItemAttributesCreator()
            Get
                Return Me.creatorField
            End Get
            Set
                Me.creatorField = value
                ' The event reports only that the array was replaced, not which Creator entries
                ' differ.
                Me.RaisePropertyChanged("Creator")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 places Title after every Artist, Author and Creator element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                ' Raised even when the same title string is assigned again.
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the four setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The argument carries only the name; a handler reads the new value back through the
            ' property.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A Creator element: the name is the element's text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemAttributesCreator
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the element's text. Whitespace around the name is kept as it appears in the reply.
        ''' </summary>
        Private valueField As String
        
        ''' <summary>
        ''' XmlTextAttribute binds Value to the text content of the Creator element, not to a child
        ''' element. Any attribute on the Creator element has no member here and is skipped when
        ''' reading.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                ' Nothing when the Creator element has no text, for example an empty Creator
                ' element.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                ' Raised under the name Value, the name the Creator text has in this class.
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the Value setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same shape as in every other class here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The event reaches handlers of this Creator object only, not handlers of the
            ' ItemAttributes that holds it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The offers of an item: one Offer element per entry, directly under Offers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Offers
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Filled from Offer elements that sit directly under Offers. For example, three Offer
        ''' children read back as an array of length three, in document order.
        ''' </summary>
        Private offerField() As Offer
        
        ''' <summary>
        ''' The element name Offer combined with an array type gives an unwrapped list; there is no
        ''' extra container element between Offers and each Offer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Offer", Order:=0)>  _
        Public Property Offer() As Offer()
            Get
                ' Nothing when the Offers element is present but has no Offer child.
                Return Me.offerField
            End Get
            Set
                Me.offerField = value
                ' Raised only when the array reference is replaced.
                Me.RaisePropertyChanged("Offer")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from the Offer setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Runs on the thread that made the assignment.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Offer is a named schema type (no AnonymousType). Each entry in Offers.Offer is one of these,
    ''' holding its own unwrapped OfferListing list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Offer
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One entry per OfferListing element found directly under Offer; Nothing when there is
        ''' none.
        ''' </summary>
        Private offerListingField() As OfferListing
        
        ''' <summary>
        ''' Unwrapped like Offers.Offer: OfferListing elements are direct children of Offer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("OfferListing", Order:=0)>  _
        Public Property OfferListing() As OfferListing()
            Get
                ' Returns the stored array; callers usually take an entry's OfferListingId from it
                ' after checking both the array and the entry for Nothing.
                Return Me.offerListingField
            End Get
            Set
                Me.offerListingField = value
                ' Raised on every assignment, even of the same array.
                Me.RaisePropertyChanged("OfferListing")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the OfferListing setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this Offer, not the Offers object that contains it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One listing of an offer. OfferListingId is what CartCreate and CartAdd put into the cart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class OfferListing
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The identifier as text, copied unchanged from the reply into cart request items.
        ''' </summary>
        Private offerListingIdField As String
        
        ''' <summary>
        ''' Holds a Price object; the amount itself is only available as its formatted text.
        ''' </summary>
        Private priceField As Price
        
        ''' <summary>
        ''' Order 0 puts OfferListingId before Price in this element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OfferListingId() As String
            Get
                ' Nothing when the listing element has no OfferListingId child.
                Return Me.offerListingIdField
            End Get
            Set
                Me.offerListingIdField = value
                Me.RaisePropertyChanged("OfferListingId")
            End Set
        End Property
        
        ''' <summary>
        ''' The property and its type share the name Price; in As Price the name resolves to the
        ''' class, because a type is expected there.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Price() As Price
            Get
                ' Nothing when the reply gives no Price for this listing.
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                ' Raised when the Price object is replaced, not when its FormattedPrice changes.
                Me.RaisePropertyChanged("Price")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers see the new value, because each setter stores it before calling here.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Parameters of one item search. ResponseGroup repeats: one element per group name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemSearchRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Search parameter; left Nothing, it is omitted from the request altogether.
        ''' </summary>
        Private artistField As String
        
        ''' <summary>
        ''' Plain text; nothing here checks its value.
        ''' </summary>
        Private merchantIdField As String
        
        ''' <summary>
        ''' Each entry is written as its own ResponseGroup element. For example, an array with the
        ''' entries A and B writes two ResponseGroup elements, A then B, while Nothing writes none.
        ''' </summary>
        Private responseGroupField() As String
        
        ''' <summary>
        ''' Like every string member here, it is written only when it is not Nothing.
        ''' </summary>
        Private searchIndexField As String
        
        Private titleField As String
        
        ''' <summary>
        ''' Orders 0 to 4 write Artist, MerchantId, ResponseGroup, SearchIndex and Title in that
        ''' sequence; a member added to this class needs an Order of its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Artist() As String
            Get
                Return Me.artistField
            End Get
            Set
                Me.artistField = value
                ' Raised on each assignment, whether or not the value changed.
                Me.RaisePropertyChanged("Artist")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1, after Artist.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MerchantId() As String
            Get
                Return Me.merchantIdField
            End Get
            Set
                Me.merchantIdField = value
                Me.RaisePropertyChanged("MerchantId")
            End Set
        End Property
        
        ''' <summary>
        ''' Unwrapped: the ResponseGroup elements sit directly under the request element, with no
        ''' container.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ResponseGroup", Order:=2)>  _
        Public Property ResponseGroup() As String()
            Get
                ' Returns the stored array; filling it in place changes the request that is
                ' written later.
                Return Me.responseGroupField
            End Get
            Set
                Me.responseGroupField = value
                Me.RaisePropertyChanged("ResponseGroup")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3, after all ResponseGroup entries.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SearchIndex() As String
            Get
                Return Me.searchIndexField
            End Get
            Set
                Me.searchIndexField = value
                Me.RaisePropertyChanged("SearchIndex")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 makes Title the last element written for a search.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the five setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Synchronous, so a handler runs before the setter returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Parameters of one item lookup. ItemId and ResponseGroup repeat: one element per entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ItemLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Defaults to False when this object is created, and when a reply read back lacks the
        ''' element.
        ''' </summary>
        Private includeReviewsSummaryField As Boolean
        
        ''' <summary>
        ''' One entry per requested item identifier, written as repeated ItemId elements.
        ''' </summary>
        Private itemIdField() As String
        
        Private merchantIdField As String
        
        Private responseGroupField() As String
        
        ''' <summary>
        ''' A Boolean is always written, as "true" or "false".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IncludeReviewsSummary() As Boolean
            Get
                Return Me.includeReviewsSummaryField
            End Get
            Set
                Me.includeReviewsSummaryField = value
                Me.RaisePropertyChanged("IncludeReviewsSummary")
            End Set
        End Property
        
        ''' <summary>
        ''' Unwrapped list: an array with the entries X and Y writes two ItemId elements, X then Y;
        ''' an empty array or Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ItemId", Order:=1)>  _
        Public Property ItemId() As String()
            Get
                ' Returns the stored array, not a copy.
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
                Me.RaisePropertyChanged("ItemId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 places MerchantId after all ItemId elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property MerchantId() As String
            Get
                Return Me.merchantIdField
            End Get
            Set
                Me.merchantIdField = value
                Me.RaisePropertyChanged("MerchantId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 makes the ResponseGroup entries the last elements of the lookup.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ResponseGroup", Order:=3)>  _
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
        ''' Raised by the four setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' A new cart with the items given. Items is written as an Items element holding one Item
    ''' element per entry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartCreateRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each entry becomes one Item element inside the Items wrapper.
        ''' </summary>
        Private itemsField() As CartCreateRequestItem
        
        ''' <summary>
        ''' With IsNullable false, a Nothing entry in the array is written with no element at all
        ''' rather than as a nil element, so the Item count can be lower than the array length. If
        ''' the whole array is Nothing, the Items element is left out; an empty array writes an
        ''' empty Items element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0), _
         System.Xml.Serialization.XmlArrayItemAttribute("Item", IsNullable:=false)> _
        Public Property Items() As CartCreateRequestItem()
            Get
                ' Returns the stored array itself.
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                ' Raised when the whole array is replaced.
                Me.RaisePropertyChanged("Items")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the Items setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The same raiser as in the other request classes.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Quantity is held as text, as the schema's integer types are elsewhere; an Integer assigned
    ''' to it is converted (Option Strict Off).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartCreateRequestItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Copied from an OfferListing of a search or lookup reply.
        ''' </summary>
        Private offerListingIdField As String
        
        ''' <summary>
        ''' Text such as 2. Assigning the Integer 2 stores the string 2, and that text is written
        ''' unchanged.
        ''' </summary>
        Private quantityField As String
        
        ''' <summary>
        ''' Order 0, so OfferListingId comes before Quantity.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OfferListingId() As String
            Get
                Return Me.offerListingIdField
            End Get
            Set
                Me.offerListingIdField = value
                Me.RaisePropertyChanged("OfferListingId")
            End Set
        End Property
        
        ''' <summary>
        ''' The DataType marks the text as the schema's nonNegativeInteger, so the property must
        ''' stay a String for the serializer to accept this mapping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                ' Raised under the name Quantity, even when the text stays the same.
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this item, not the CartCreateRequest that contains it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Items to add to the existing cart named by CartId and HMAC.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartAddRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Names the cart, together with HMAC; both come from an earlier cart reply and are copied
        ''' unchanged.
        ''' </summary>
        Private cartIdField As String
        
        ''' <summary>
        ''' Sent next to CartId as a separate element; nothing here checks the pair.
        ''' </summary>
        Private hMACField As String
        
        ''' <summary>
        ''' Same wrapped layout as CartCreateRequest.Items, but with CartAddRequestItem entries.
        ''' </summary>
        Private itemsField() As CartAddRequestItem
        
        ''' <summary>
        ''' Orders 0 to 2 write CartId, then HMAC, then Items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CartId() As String
            Get
                Return Me.cartIdField
            End Get
            Set
                Me.cartIdField = value
                Me.RaisePropertyChanged("CartId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1, between CartId and Items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property HMAC() As String
            Get
                Return Me.hMACField
            End Get
            Set
                Me.hMACField = value
                ' Raised under the name HMAC, exactly as the property is spelled.
                Me.RaisePropertyChanged("HMAC")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing array leaves out the Items element; a Nothing entry is skipped when the array
        ''' is written.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2), _
         System.Xml.Serialization.XmlArrayItemAttribute("Item", IsNullable:=false)> _
        Public Property Items() As CartAddRequestItem()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                Me.RaisePropertyChanged("Items")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the three setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run before the setter returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' CartAddRequestItem has the same layout as CartCreateRequestItem, but is a separate type, so
    ''' entries of the two request kinds cannot be swapped without copying their fields across.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartAddRequestItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The listing to add, taken from an OfferListing.
        ''' </summary>
        Private offerListingIdField As String
        
        ''' <summary>
        ''' Text, as in CartCreateRequestItem; Option Strict Off turns an Integer such as 3 into the
        ''' text 3 on assignment.
        ''' </summary>
        Private quantityField As String
        
        ''' <summary>
        ''' Order 0, before Quantity.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OfferListingId() As String
            Get
                Return Me.offerListingIdField
            End Get
            Set
                Me.offerListingIdField = value
                Me.RaisePropertyChanged("OfferListingId")
            End Set
        End Property
        
        ''' <summary>
        ''' The String type has to stay while the DataType is nonNegativeInteger.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                ' Raised even when the text stays the same.
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' New quantities for items already in the cart, named by their CartItemId. Quantity 0
    ''' removes the item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartModifyRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Names the cart whose items change; it goes with HMAC.
        ''' </summary>
        Private cartIdField As String
        
        ''' <summary>
        ''' The second value needed to reach the cart, written after CartId.
        ''' </summary>
        Private hMACField As String
        
        ''' <summary>
        ''' Entries name cart items by CartItemId, not by OfferListingId as the add and create
        ''' requests do.
        ''' </summary>
        Private itemsField() As CartModifyRequestItem
        
        ''' <summary>
        ''' Orders 0 to 2 write CartId, then HMAC, then Items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CartId() As String
            Get
                Return Me.cartIdField
            End Get
            Set
                Me.cartIdField = value
                Me.RaisePropertyChanged("CartId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property HMAC() As String
            Get
                Return Me.hMACField
            End Get
            Set
                Me.hMACField = value
                Me.RaisePropertyChanged("HMAC")
            End Set
        End Property
        
        ''' <summary>
        ''' Wrapped list, with one Item element per entry. Nothing leaves out the Items element; a
        ''' Nothing entry writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2), _
         System.Xml.Serialization.XmlArrayItemAttribute("Item", IsNullable:=false)> _
        Public Property Items() As CartModifyRequestItem()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                ' Raised when the whole array is replaced.
                Me.RaisePropertyChanged("Items")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the three setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Synchronous on the caller's thread.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' CartModifyRequestItem is the entry type of CartModifyRequest.Items; it is anonymous, so its
    ''' element name Item comes from the XmlArrayItemAttribute there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartModifyRequestItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Identifies an item already in the cart; copied unchanged.
        ''' </summary>
        Private cartItemIdField As String
        
        ''' <summary>
        ''' Text. For example, assigning the Integer 0 stores the text 0, the quantity that removes
        ''' the item.
        ''' </summary>
        Private quantityField As String
        
        ''' <summary>
        ''' Order 0, before Quantity.
        ''' </summary>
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
        
        ''' <summary>
        ''' The string is written as it stands; the DataType only declares it as the schema's
        ''' nonNegativeInteger.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                ' Raised on every assignment.
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this entry.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Names the cart to empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartClearRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' With HMAC, names the cart to empty.
        ''' </summary>
        Private cartIdField As String
        
        ''' <summary>
        ''' Written after CartId; nothing here checks it.
        ''' </summary>
        Private hMACField As String
        
        ''' <summary>
        ''' Order 0, before HMAC.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CartId() As String
            Get
                Return Me.cartIdField
            End Get
            Set
                Me.cartIdField = value
                Me.RaisePropertyChanged("CartId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property HMAC() As String
            Get
                Return Me.hMACField
            End Get
            Set
                Me.hMACField = value
                Me.RaisePropertyChanged("HMAC")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Names the cart to read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartGetRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Names the cart to read, together with HMAC.
        ''' </summary>
        Private cartIdField As String
        
        ''' <summary>
        ''' Copied unchanged from an earlier cart reply.
        ''' </summary>
        Private hMACField As String
        
        ''' <summary>
        ''' Order 0; when it is Nothing, no CartId element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CartId() As String
            Get
                Return Me.cartIdField
            End Get
            Set
                Me.cartIdField = value
                Me.RaisePropertyChanged("CartId")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1, after CartId.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property HMAC() As String
            Get
                Return Me.hMACField
            End Get
            Set
                Me.hMACField = value
                Me.RaisePropertyChanged("HMAC")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters of this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers see the new value, which is stored before this call.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Parameter types of the operations that the program never calls. They appear only as the
    ''' Shared and Request members of their operation's body, so they carry no members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class BrowseNodeLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' BrowseNodeLookupRequest has no property, so nothing in it raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Left for derived classes, as in every class here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty like the other parameter types of this group; writing one produces an empty element in
    ''' the namespace named by its XmlTypeAttribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ListSearchRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in ListSearchRequest raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty; reading such an element skips every child, and XmlSerializer reports the skipped
    ''' children only through its UnknownElement event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class ListLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here, because there is no setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type; like the rest of this group it is a named schema type, not an anonymous
    ''' one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerContentSearchRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type, with no members to set before sending.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerContentLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type of the same shape as those above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SimilarityLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' No setter calls the raiser below.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type; writing one produces an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SellerLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type, with no members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TransactionLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type, written as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SellerListingSearchRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type of the same shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SellerListingLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' No setter calls the raiser below.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TagLookupRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty request type, with no members to fill.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleSearchRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The last empty request type of the group.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehiclePartSearchRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Named schema types that the contract lists as known types of every operation. XmlSerializer
    ''' cannot include an anonymous type, so these have an XML type name of their own. The program
    ''' reads no member of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TransactionItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' TransactionItem has no member, so an instance read from a reply keeps none of the
        ''' element's content.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' BrowseNode is a named type with no member; every child element is skipped when it is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class BrowseNode
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in BrowseNode raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The brackets are needed because Property is a Visual Basic keyword; the class and its XML
    ''' type name are still simply Property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class [Property]
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here, because there is no member to set.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' VariationAttribute is named like the three types above it and is just as empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VariationAttribute
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Element types that appear only as property types of replies the program does not read.
    ''' List is declared here so that the List() property of Lists names this type and not
    ''' System.Collections.Generic.List.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class List
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' List is anonymous and has no member, so each List element reads back as an empty object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Tags is anonymous and empty; every child element is skipped when it is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Tags
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Seller is anonymous and has no member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class Seller
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in Seller raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' CustomerReviews is anonymous and empty, so review content in a reply is dropped while it is
    ''' read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CustomerReviews
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' BrowseNodes is anonymous and empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class BrowseNodes
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' CartItemKeyValuePair is anonymous and has no member, so neither key nor value is kept.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class CartItemKeyValuePair
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' SimilarProductsSimilarProduct is anonymous and empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class SimilarProductsSimilarProduct
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' TopSellersTopSeller is anonymous and has no member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class TopSellersTopSeller
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' NewReleasesNewRelease is anonymous and empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class NewReleasesNewRelease
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing in this class raises this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' VehicleParts is anonymous and has no member; an element read into it keeps none of its
    ''' children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://webservices.amazon.com/AWSECommerceService/2010-09-01")>  _
    Public Class VehicleParts
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Never raised here, because there is no setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Does nothing when no handler is attached, which is always the case unless a derived
            ' class adds members and raises it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
