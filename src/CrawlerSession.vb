''' <summary>
''' Holds the settings of one crawl session, including its mode, sites, keywords, IP range, workers,
''' content flags, storage settings and schedule. Each property only stores and returns its private
''' field, without checks. The Database_Settings, c_Scheduling and Collection objects are created up
''' front, so they start as objects rather than Nothing.
''' </summary>
Public Class CrawlerSession

    Private Prop_Name As String
    ''' <summary>
    ''' Nothing sets this field, so a new session starts in Freewill mode (value 0).
    ''' </summary>
    Private Prop_CrawlerMode As enum_CrawlerMode
    ''' <summary>
    ''' Dim at class level makes this field Private. It starts at IpDiscovery (0).
    ''' </summary>
    Dim Prop_FreewillMode As enum_FreewillMode
    Private Prop_SiteList As New Collection

    ''' <summary>
    ''' Int16 caps the worker count at 32767.
    ''' </summary>
    Public Workers As Int16
    Public StartIP As String

    Public EndIP As String
    Public HomePageOnly As Boolean
    Public DataService As Database_Settings
    Public Scheduling As New c_Scheduling
    Public RemoveScripts As Boolean
    Public RemoveHtmlTags As Boolean

    Public DownloadSizeLimit As Long

    Private Prop_KeyWordFiltering As Boolean
    Public Sub New()
        ' The constructor replaces nothing else. Scheduling and the collections already come from
        ' their field initializers.
        Me.DataService = New Database_Settings

    End Sub
    Public Property Name() As String
        Get
            Name = Prop_Name
        End Get
        Set(ByVal value As String)
            Prop_Name = value
        End Set
    End Property
    Public Property CrawlerMode() As enum_CrawlerMode
        Get
            CrawlerMode = Prop_CrawlerMode
        End Get
        Set(ByVal Value As enum_CrawlerMode)
            Prop_CrawlerMode = Value
        End Set
    End Property
    Public Property FreewillMode() As enum_FreewillMode
        Get
            FreewillMode = Prop_FreewillMode
        End Get
        Set(ByVal Value As enum_FreewillMode)
            Prop_FreewillMode = Value
        End Set
    End Property

    Public Property SiteList() As Collection
        Get
            ' The getter returns the session's own Collection object, so items a caller adds
            ' through SiteList change the session. Collection indexes start at 1.
            SiteList = Prop_SiteList
        End Get
        Set(ByVal Value As Collection)
            Prop_SiteList = Value
        End Set
    End Property

    Private Prop_KeywordMust As New Collection
    Private Prop_KeywordNot As New Collection


    ''' <summary>
    ''' As with SiteList, callers edit the stored collection in place. The setter can swap in
    ''' another collection, or Nothing.
    ''' </summary>
    Public Property KeywordMust() As Collection
        Get
            Return Prop_KeywordMust
        End Get
        Set(ByVal Value As Collection)
            Prop_KeywordMust = Value
        End Set
    End Property
    Public Property KeywordNot() As Collection
        Get
            Return Prop_KeywordNot
        End Get
        Set(ByVal Value As Collection)
            Prop_KeywordNot = Value
        End Set
    End Property
    Private Prop_LastIPAddress As String
    Public Property LastIPAddress() As String
        Get
            LastIPAddress = Prop_LastIPAddress
        End Get
        Set(ByVal Value As String)
            Prop_LastIPAddress = Value
        End Set
    End Property
    Public Enum enum_CrawlerMode
        Freewill = 0
        SiteRestricted = 1
        PageRestricted = 2
    End Enum
    Public Enum enum_FreewillMode
        IpDiscovery = 0
        URLEntryPoint = 1
    End Enum
    ''' <summary>
    ''' A host's Status in the master queue; New is the value MarkQueue writes for an open host.
    ''' </summary>
    Public Enum enum_Status
        [New] = 0
    End Enum

End Class
