' Defines the data model for scheduled advertisements, with no behaviour beyond storing values.
' Advertisement is a property bag: each public property wraps a private field that starts at a
' fixed default. Advertisements can nest through AdList and layer through AdBehind. Images for the
' MTBD ad type are held as MTBDImage objects, which extend the Asset type from UMP with a location
' and a role. No setter checks, converts or rejects its input.
Imports UMP
Namespace Global.AdvertisementLib
Public Class Advertisement

    ''' <summary>
    ''' Each enum member has an explicit integer value, so the numbers stay fixed if members are
    ''' reordered; code that stores or compares the numbers relies on this.
    ''' </summary>
    Public Enum AdvertisementType
        amazonAsset = 0
        MTBD = 1
        Channel_Promo = 2
        Video = 3
        Channel_ID = 4
    End Enum

    Public Enum TransitionType
        fade = 0
        dissolve = 1
        cut = 2
        none = 3
    End Enum

    Public Enum MTBDImageType
        Advertisement = 0
        Background = 1
        Color = 2
    End Enum

    ''' <summary>
    ''' Starts as Nothing rather than an empty list, so callers must assign a list before adding
    ''' child ads.
    ''' </summary>
    Private m_adList As List(Of Advertisement) = Nothing
    Public Property AdList() As List(Of Advertisement)
        Get
            Return m_adList
        End Get
        Set(ByVal value As List(Of Advertisement))
            m_adList = value
        End Set
    End Property

    Private m_location As String = ""
    Public Property Location() As String
        Get
            Return Me.m_location
        End Get
        Set(ByVal value As String)
            Me.m_location = value
        End Set
    End Property

    Private m_lastModified As String = ""
    Public Property LastModified() As String
        Get
            Return m_lastModified
        End Get
        Set(ByVal value As String)
            m_lastModified = value
        End Set
    End Property

    Private m_AdvertisementFile As AWSAssetFile = Nothing
    Public Property AdvertisementFile() As AWSAssetFile
        Get
            Return m_AdvertisementFile
        End Get
        Set(ByVal value As AWSAssetFile)
            m_AdvertisementFile = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 5. Zero and negative values are stored unchanged because the setter has no range
    ''' check.
    ''' </summary>
    Private m_duration As Integer = 5
    Public Property Duration() As Integer
        Get
            Return Me.m_duration
        End Get
        Set(ByVal value As Integer)
            Me.m_duration = value
        End Set
    End Property

    ''' <summary>
    ''' In Visual Basic, Date is the same type as DateTime, so this and StartDateTime can be
    ''' compared directly. The far-future default means an ad with no expiry set still has a usable
    ''' bound.
    ''' </summary>
    Private m_Expire_TS As Date = Date.Parse("1/1/2100")
    Public Property ExpireDateTime() As Date
        Get
            Return Me.m_Expire_TS
        End Get
        Set(ByVal value As Date)
            Me.m_Expire_TS = value
        End Set
    End Property

    ''' <summary>
    ''' Date.Parse uses the current culture. Because the day and month are both 1, the result is the
    ''' same whether the culture reads day or month first.
    ''' </summary>
    Private m_Start_TS As DateTime = DateTime.Parse("1/1/1970 12:01:00")
    Public Property StartDateTime() As DateTime
        Get
            Return Me.m_Start_TS
        End Get
        Set(ByVal value As DateTime)
            Me.m_Start_TS = value
        End Set
    End Property

    ''' <summary>
    ''' Transition in and out both default to fade, while CrossType defaults to cut.
    ''' </summary>
    Private m_transitionIn As TransitionType = TransitionType.fade
    Public Property TransitionIn() As TransitionType
        Get
            Return m_transitionIn
        End Get
        Set(ByVal value As TransitionType)
            m_transitionIn = value
        End Set
    End Property

    Private m_transitionOut As TransitionType = TransitionType.fade
    Public Property TransitionOut() As TransitionType
        Get
            Return m_transitionOut
        End Get
        Set(ByVal value As TransitionType)
            m_transitionOut = value
        End Set
    End Property

    Private m_crosstype As TransitionType = TransitionType.cut
    Public Property CrossType() As TransitionType
        Get
            Return m_crosstype
        End Get
        Set(ByVal value As TransitionType)
            m_crosstype = value
        End Set
    End Property

    Private m_adType As AdvertisementType = AdvertisementType.amazonAsset
    Public Property Type() As AdvertisementType
        Get
            Return m_adType
        End Get
        Set(ByVal value As AdvertisementType)
            m_adType = value
        End Set
    End Property

    Private m_advertiser As String = ""
    Public Property Advertiser() As String
        Get
            Return m_advertiser
        End Get
        Set(ByVal value As String)
            m_advertiser = value
        End Set
    End Property

    ''' <summary>
    ''' This is a plain Integer, not the System.DayOfWeek enum. It defaults to 0 and accepts any
    ''' value.
    ''' </summary>
    Private m_dayOfWeek As Integer = 0
    Public Property DayOfWeek() As Integer
        Get
            Return m_dayOfWeek
        End Get
        Set(ByVal value As Integer)
            m_dayOfWeek = value
        End Set
    End Property

    ''' <summary>
    ''' StartTime and EndTime begin as TimeSpan.Zero. Nothing enforces that EndTime comes after
    ''' StartTime, or that either value is under one day.
    ''' </summary>
    Private m_startTime As TimeSpan
    Public Property StartTime() As TimeSpan
        Get
            Return m_startTime
        End Get
        Set(ByVal value As TimeSpan)
            m_startTime = value
        End Set
    End Property

    Private m_endTime As TimeSpan
    Public Property EndTime() As TimeSpan
        Get
            Return m_endTime
        End Get
        Set(ByVal value As TimeSpan)
            m_endTime = value
        End Set
    End Property

    ''' <summary>
    ''' Stays at Date.MinValue until assigned, so an unset day can be told apart from any real day.
    ''' </summary>
    Private m_day As Date = Date.MinValue
    Public Property Day() As Date
        Get
            Return m_day
        End Get
        Set(ByVal value As Date)
            m_day = value
        End Set
    End Property

    Private m_media As List(Of MTBDImage) = Nothing
    Public Property MTBDImageList() As List(Of MTBDImage)
        Get
            Return m_media
        End Get
        Set(ByVal value As List(Of MTBDImage))
            m_media = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a reference to another Advertisement, not a copy. No check prevents an ad from
    ''' pointing to itself or forming a cycle.
    ''' </summary>
    Private m_adToDisplayBehindMe As Advertisement = Nothing
    Public Property AdBehind() As Advertisement
        Get
            Return m_adToDisplayBehindMe
        End Get
        Set(ByVal value As Advertisement)
            m_adToDisplayBehindMe = value
        End Set
    End Property


    Private m_ClickThroughURL As String = ""
    Public Property ClickThroughURL() As String
        Get
            Return Me.m_ClickThroughURL
        End Get
        Set(ByVal value As String)
            Me.m_ClickThroughURL = value
        End Set
    End Property
End Class
' end Advertisement class

Public Class MTBDImage
    Inherits Asset
    Private m_location As String = ""
    Public Property Location() As String
        Get
            Return m_location
        End Get
        Set(ByVal value As String)
            m_location = value
        End Set
    End Property
    ''' <summary>
    ''' A class-level Dim is a private field. It starts as Advertisement, because that enum member
    ''' has the value 0.
    ''' </summary>
    Dim m_mtbdImageType As Advertisement.MTBDImageType
    Public Property mtbdImageType() As Advertisement.MTBDImageType
        Get
            Return m_mtbdImageType
        End Get
        Set(ByVal value As Advertisement.MTBDImageType)
            m_mtbdImageType = value
        End Set
    End Property
End Class
' end MTBDImage
End Namespace
