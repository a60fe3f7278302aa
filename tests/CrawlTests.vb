Imports System.IO

Public Class CrawlTests
    Implements IDisposable
    Private Site As New TestSite

    Public Sub New()
        TestData.Reset()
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
        Assert.Equal(2, Pages.SelectNodes("Page").Count)
        Dim Home As XmlElement = Pages.SelectSingleNode("Page[@URL='" & TestSite.Root & "index.html']")
        Assert.Equal("Crawl Home", Home.GetAttribute("Title"))
        Assert.Equal("APPLES,PEARS", Home.GetAttribute("Keywords"))
        Assert.Contains("plums", Home("Content").InnerText)
        Assert.DoesNotContain("scriptword", Home("Content").InnerText)
        Assert.DoesNotContain("<", Home("Content").InnerText)
        Assert.NotNull(TestData.Store(S, "IMAGES").SelectSingleNode("Image[@URL='" & TestSite.Root & "tree.png']"))
        Assert.NotNull(TestData.Store(S, "EMAIL").SelectSingleNode("Email[.='nuts@orchard.example']"))
        Assert.Equal(2, GStats.SessionPageCount("Orchard"))
        Assert.False(Site.Asked("/bad.html"))
    End Sub
End Class
