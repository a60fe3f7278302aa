Imports System.IO

Public Class CrawlTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own TestSite, and Dispose
    ''' shuts it down afterwards.
    ''' </summary>
    Private Site As New TestSite

    Public Sub New()
        TestData.Reset()
        ' Each test starts from reset data with banned.example in the ban list. The first test
        ' checks that no queue file is made for that host.
        GBanlist.Add("banned.example")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Site.Dispose()
    End Sub

    <Fact>
    Public Sub OpenedSessionCrawlsTheSiteIntoItsXmlStore()
        Dim S As CrawlerSession = TestData.SaveSession("Orchard", Sub(C)
                                                                      C.DataService.DataCollectionMode = Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                                                                      C.RemoveScripts = True
                                                                      C.RemoveHtmlTags = True
                                                                  End Sub, TestSite.Root & "index.html")
        Assert.True(TestData.CrawlToEnd("Orchard"))

        Dim Pages As XmlElement = TestData.Store(S, "SEARCH")
        ' Two pages are expected from index.html, and /bad.html must never be requested (checked
        ' below).
        Assert.Equal(2, Pages.SelectNodes("Page").Count)
        Dim Home As XmlElement = Pages.SelectSingleNode("Page[@URL='" & TestSite.Root & "index.html']")
        Assert.Equal("Crawl Home", Home.GetAttribute("Title"))
        Assert.Equal("APPLES,PEARS", Home.GetAttribute("Keywords"))
        Assert.Contains("plums", Home("Content").InnerText)
        ' With RemoveScripts and RemoveHtmlTags set, the stored content keeps the page's words but
        ' neither script text nor any "<".
        Assert.DoesNotContain("scriptword", Home("Content").InnerText)
        Assert.DoesNotContain("<", Home("Content").InnerText)
        Assert.Equal("orchard tree", TestData.Store(S, "IMAGES").SelectSingleNode("Image[@URL='" & TestSite.Root & "tree.png']/@Title").Value)
        ' The image address keeps its whole query string, so both parameters must appear in the
        ' stored URL.
        Assert.NotNull(TestData.Store(S, "IMAGES").SelectSingleNode("Image[@URL='" & TestSite.Root & "shell.gif?size=1&kind=2']"))
        Assert.NotNull(TestData.Store(S, "EMAIL").SelectSingleNode("Email[.='nuts@orchard.example']"))
        Assert.Equal(2, GStats.SessionPageCount("Orchard"))
        Assert.False(Site.Asked("/bad.html"))
        ' Host queue files are named after the host with its dots removed, so the missing
        ' bannedexample.xml shows the banned host was never queued.
        Assert.False(File.Exists(Application.StartupPath & "/Queues/Orchard/bannedexample.xml"))
    End Sub

    ''' <summary>
    ''' Each row gives the mode, then whether pages, page content, images and email addresses are
    ''' stored. Light modes keep pages without Content, Full modes keep Content, and the two Only
    ''' modes store no pages.
    ''' </summary>
    <Theory>
    <InlineData(Database_Settings.enum_DataCollectionMode.Light_Text_Only, True, False, False, False)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Light_Text_Images, True, False, True, False)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses, True, False, True, True)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Full_Text_Only, True, True, False, False)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Full_Text_Images, True, True, True, False)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses, True, True, True, True)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Images_Only, False, False, True, False)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Email_Addresses_Only, False, False, False, True)>
    Public Sub EachCollectionModeStoresWhatItNames(ByVal Mode As Database_Settings.enum_DataCollectionMode, ByVal Pages As Boolean, ByVal Content As Boolean, ByVal Images As Boolean, ByVal Emails As Boolean)
        ' The session name carries the mode's number, so each row gets its own session and stores.
        Dim S As CrawlerSession = TestData.SaveSession("Mode" & CInt(Mode), Sub(C) C.DataService.DataCollectionMode = Mode, TestSite.Root & "page2.html")
        Assert.True(TestData.CrawlToEnd(S.Name))
        Assert.Equal(Pages, Not IsNothing(TestData.Store(S, "SEARCH")))
        ' Content is only checked when pages are expected, since Store gives Nothing for a kind
        ' that was not collected.
        If Pages Then Assert.Equal(Content, Not IsNothing(TestData.Store(S, "SEARCH").SelectSingleNode("Page/Content")))
        Assert.Equal(Images, Not IsNothing(TestData.Store(S, "IMAGES")))
        Assert.Equal(Emails, Not IsNothing(TestData.Store(S, "EMAIL")))
    End Sub

    <Fact>
    Public Sub ThreeWorkersCrawlOneSiteToTheEndStoringEachPageOnceAndKeepTheirQueueWhole()
        Dim S As CrawlerSession = TestData.SaveSession("Busy", Sub(C) C.Workers = 3, TestSite.Root & "n/0.html")
        Assert.True(TestData.CrawlToEnd("Busy"))
        Dim Stored As IEnumerable(Of String) = TestData.Store(S, "SEARCH").SelectNodes("Page/@URL").Cast(Of XmlAttribute).Select(Function(A) A.Value)
        Assert.Equal(TestSite.Pages, Stored.Count())
        ' Equal total and distinct counts mean each page was stored exactly once, even with three
        ' workers sharing the queue.
        Assert.Equal(TestSite.Pages, Stored.Distinct().Count())
        Dim Queue As New XmlDocument
        Queue.Load(Application.StartupPath & "/Queues/Busy/MasterQueue.Xml")
        ' The second Load replaces the first document, so only the host queue 127001.xml is
        ' counted. The master queue only has to exist and parse.
        Queue.Load(Application.StartupPath & "/Queues/Busy/127001.xml")
        Assert.Equal(TestSite.Pages, Queue.SelectNodes("/Addresses/Link[@Status='Processed']").Count)
    End Sub

    <Fact>
    Public Sub KeywordFiltersKeepPagesThatMustAndDropPagesThatMustNotContainAWord()
        Dim Must As CrawlerSession = TestData.SaveSession("Must", Sub(C) C.KeywordMust.Add("walnuts"), TestSite.Root & "index.html")
        ' Both sessions start at index.html with the same word. Must keeps only Second Page,
        ' MustNot keeps only Crawl Home, and Must counts one discarded page.
        Dim MustNot As CrawlerSession = TestData.SaveSession("MustNot", Sub(C) C.KeywordNot.Add("walnuts"), TestSite.Root & "index.html")
        Assert.True(TestData.CrawlToEnd("Must"))
        Assert.True(TestData.CrawlToEnd("MustNot"))
        Assert.Equal("Second Page", TestData.Store(Must, "SEARCH").SelectSingleNode("Page/@Title").Value)
        Assert.Equal(1, TestData.Store(Must, "SEARCH").ChildNodes.Count)
        Assert.Equal("Crawl Home", TestData.Store(MustNot, "SEARCH").SelectSingleNode("Page/@Title").Value)
        Assert.Equal(1, TestData.Store(MustNot, "SEARCH").ChildNodes.Count)
        Assert.Equal(1, GStats.DiscardCount("Must"))
    End Sub

    <Fact>
    Public Sub OnlyTheTagsTheLinkFilterNamesAreFollowed()
        ' LinkFilter is shared state. Leaving only iframe/src means the frame is followed while
        ' the link to page2.html is not.
        COptions.LinkFilter.Clear()
        COptions.LinkFilter.Add("iframe", "src")
        TestData.SaveSession("Frames", TestSite.Root & "index.html")
        Assert.True(TestData.CrawlToEnd("Frames"))
        Assert.True(Site.Asked("/framed.html"))
        Assert.False(Site.Asked("/page2.html"))
    End Sub

    <Fact>
    Public Sub SiteRestrictedFollowsTheListedHostsAndPageRestrictedOnlyTheListedPages()
        ' SiteRestricted is given entry points on two hosts, and no localhost.xml queue may
        ' appear. Requests are then cleared, so the PageRestricted run must ask for index.html
        ' alone.
        TestData.SaveSession("Sites", Sub(C) C.CrawlerMode = CrawlerSession.enum_CrawlerMode.SiteRestricted, TestSite.Root & "hosts.html", TestSite.Second & "framed.html")
        Assert.True(TestData.CrawlToEnd("Sites"))
        Assert.True(Site.Asked("/page2.html"))
        Assert.True(Site.Asked("/index.html"))
        Assert.False(File.Exists(Application.StartupPath & "/Queues/Sites/localhost.xml"))
        Site.Requests.Clear()
        TestData.SaveSession("Pages", Sub(C) C.CrawlerMode = CrawlerSession.enum_CrawlerMode.PageRestricted, TestSite.Root & "index.html")
        Assert.True(TestData.CrawlToEnd("Pages"))
        Assert.Equal({"/index.html"}, Site.Requests.ToArray())
    End Sub

    <Fact>
    Public Sub ToolsTellFileKindsNameHostsEncodeTextAndRecordDataSources()
        Assert.Equal(FileType.Audio, Tools.CheckEXT("http://a.example/song.wma"))
        Assert.NotEqual("", Tools.IPToHostName("127.0.0.1"))
        Assert.Equal("Tom&apos;s &amp; Co", Tools.XmlEncode("Tom's & Co"))
        ' A minimal DBINFO.XML is written for this test only and deleted in Finally, even when an
        ' assertion fails.
        File.WriteAllText(Application.StartupPath & "/Data/DBINFO.XML", "<INFO></INFO>")
        Try
            Assert.Empty(TestData.Answering(DialogResult.OK, Sub() Tools.CreateDataSource("Orchard")))
            Assert.True(Tools.CheckDataSourceName("Orchard"))
        Finally
            File.Delete(Application.StartupPath & "/Data/DBINFO.XML")
        End Try
    End Sub

    <Fact>
    Public Sub IpDiscoveryWalksTheRangeFromItsStartToItsEnd()
        Dim Q As New QueueService
        Q.CurSession = New CrawlerSession
        Q.CurSession.StartIP = "127.0.0.2"
        Q.CurSession.EndIP = "127.0.0.3"
        Q.WorkingDirectory = "Range"
        ' The walk hands out each address from StartIP to EndIP inclusive, then gives "Empty" on
        ' every later call. The second range checks that it stops at .255 without going past it.
        Assert.Equal("http://127.0.0.2/", Q.GetIPAddress())
        Assert.Equal("http://127.0.0.3/", Q.GetIPAddress())
        Assert.Equal("Empty", Q.GetIPAddress())
        Assert.Equal("Empty", Q.GetIPAddress())
        Q.CurSession.StartIP = "127.0.0.254"
        Q.CurSession.EndIP = "127.0.0.255"
        ' The test expects a new WorkingDirectory to begin a fresh walk from the new StartIP.
        Q.WorkingDirectory = "Top"
        Assert.Equal("http://127.0.0.254/", Q.GetIPAddress())
        Assert.Equal("http://127.0.0.255/", Q.GetIPAddress())
        Assert.Equal("Empty", Q.GetIPAddress())
    End Sub

    <Fact>
    Public Sub QueueHandsOutEachLinkOnceClosesAnEmptiedHostAndReopensItForNewLinks()
        Directory.CreateDirectory(Application.StartupPath & "/Queues/Marks")
        Dim Q As New QueueService
        Q.WorkingDirectory = "Marks"
        Q.Mode = CrawlerSession.enum_CrawlerMode.Freewill
        Q.FreeWillMode = CrawlerSession.enum_FreewillMode.URLEntryPoint
        Q.CreateMasterQueue()
        Dim Links As New Collection
        Links.Add("http://a.example/1")
        Links.Add("http://a.example/2")
        Q.Add(Links)
        Assert.Equal("http://a.example/1", Q.GetURL())
        Assert.Equal("http://a.example/2", Q.GetURL())
        Assert.Equal("Empty", Q.GetURL())
        Dim Master As New XmlDocument
        Master.Load(Application.StartupPath & "/Queues/Marks/MasterQueue.Xml")
        ' Once all of a host's links have been handed out, its master-queue entry is expected to
        ' carry Status 1.
        Assert.Equal("1", Master.SelectSingleNode("/Hosts/Host[.='aexample']/@Status").Value)
        Links = New Collection
        Links.Add("http://a.example/2")
        Links.Add("http://a.example/3")
        ' Link 2 was already handed out, so re-adding it must not bring it back. Only link 3 comes
        ' next, which also reopens the host.
        Q.Add(Links)
        Assert.Equal("http://a.example/3", Q.GetURL())

        Links = New Collection
        Links.Add("http://b.example/1")
        Q.Add(Links)
        File.Delete(Application.StartupPath & "/Queues/Marks/bexample.xml")
        ' With the host's queue file gone, GetURL must give "Empty" rather than hang. Running it
        ' as a task lets a hang fail after 20 seconds instead of blocking the run.
        Dim Missing As Threading.Tasks.Task(Of String) = Threading.Tasks.Task.Run(Function() Q.GetURL())
        Assert.True(Missing.Wait(20000))
        Assert.Equal("Empty", Missing.Result)

        Dim Broken As String = Application.StartupPath & "/Queues/Marks/broken.xml"
        ' The file breaks off inside the second Link. Repair must keep the first, complete link.
        File.WriteAllLines(Broken, {"<?xml version=""1.0"" encoding=""utf-8""?>", "<Addresses>", "  <Link Status=""New"" URL=""http://c.example/1"">http://c.example/1</Link>", "  <Link Status=""Ne"})
        Q.RepairQueue(Broken, QueueService.QueueType.Site)
        Dim Repaired As New XmlDocument
        Repaired.Load(Broken)
        Assert.Equal("http://c.example/1", Repaired.SelectSingleNode("/Addresses/Link/@URL").Value)
    End Sub
End Class
