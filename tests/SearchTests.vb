Imports System.IO

''' <summary>
''' Searching what a session collected into its XML store, from the main window.
''' </summary>
Public Class SearchTests
    Implements IDisposable

    Public Sub New()
        TestData.Reset()
        Form_Display = New DisplayForm
        Assert.NotEqual(IntPtr.Zero, Form_Display.SearchResults.Handle)
    End Sub

    ''' <summary>
    ''' Releases the form between tests and clears DefaultBrowser, because the double-click test
    ''' points it at a stub program and a leftover value would change how later tests open
    ''' addresses.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form_Display.Dispose()
        Form_Display = Nothing
        DefaultBrowser = ""
    End Sub

    ''' <summary>
    ''' Stores a page, an image and an e-mail address through DataService as the crawler does.
    ''' </summary>
    Private Function Collected(ByVal Name As String, ByVal Mode As Database_Settings.enum_DataCollectionMode) As CrawlerSession
        ' The session is saved first with the requested collection mode, then a separate
        ' DataService bound to that session's settings writes the records, so the records reach
        ' the same store that searching later reads.
        Dim S As CrawlerSession = TestData.SaveSession(Name, Sub(C) C.DataService.DataCollectionMode = Mode)
        Dim Store As New DataService
        Store.DatabaseSettings = S.DataService
        Dim Info As New DataService.DSIndexInfo With {.Title = "Crawl Home", .Path = "http://orchard.example/index.html", .Keywords = "APPLES,PEARS", .Content = "Fresh plums and cherries.", .IndexDate = Now}
        ' Picking the add call by comparing the mode against Full_Text_Only depends on the enum
        ' order: modes at or above it store the page body through AddFull, lower ones use
        ' AddLight. The theory below expects a light session to match the keyword PEARS but not
        ' the body word cherries.
        If Mode >= Database_Settings.enum_DataCollectionMode.Full_Text_Only Then Store.AddFull(Info) Else Store.AddLight(Info)
        ' The image and the address are written whatever the mode. Which of them can be searched
        ' is left to the categories the session's mode offers.
        Store.AddImage(New DataService.DSIndexInfo With {.Title = "Orchard Tree", .Path = "http://orchard.example/tree.png", .IndexDate = Now})
        Store.AddEmail(New DataService.DSIndexInfo With {.EmailAddress = "grower@orchard.example", .IndexDate = Now})
        Return S
    End Function

    <Fact>
    Public Sub SearchFindsTextImagesAndAddressesAndSaysWhenNothingMatches()
        Collected("Full", Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses)
        ' Button4 is clicked before the session is picked from DBlist. Selecting it is what fills
        ' SearchWhat, and a full-collection mode offers all three categories.
        TestData.Click(Form_Display.Button4)
        Form_Display.DBlist.SelectedItem = "Full"
        Assert.Equal({"Text", "Images", "E-Mail Addresses"}, Form_Display.SearchWhat.Items.Cast(Of String).ToArray())

        ' Each result row is Title|URL|excerpt. The excerpt starts at the matched word, so "Fresh
        ' plums and cherries." yields "plums and cherries.". The count label says "Matches" even
        ' for a single hit.
        Assert.Equal({"Crawl Home|http://orchard.example/index.html|plums and cherries."}, TestData.Search("Full", "Text", "plums"))
        Assert.Equal("1 Matches Found...", Form_Display.ResCount.Text)
        Assert.Equal({"Orchard Tree|http://orchard.example/tree.png"}, TestData.Search("Full", "Images", "tree"))
        Assert.Equal({"grower@orchard.example"}, TestData.Search("Full", "E-Mail Addresses", "grower"))
        ' A miss still produces one row, the "No Matches Found" placeholder, while the count reads
        ' 0.
        Assert.Equal({"No Matches Found"}, TestData.Search("Full", "Text", "walnuts"))
        Assert.Equal("0 Matches Found...", Form_Display.ResCount.Text)
        ' Button1 runs the search for the current selection. Afterwards the error log must hold no
        ' ERROR element, so none of the searches above logged a failure.
        TestData.Click(Form_Display.Button1)
        Assert.DoesNotContain("<ERROR", File.ReadAllText(Application.StartupPath & "/Data/ErrorLog.XML"))
    End Sub

    <Theory>
    <InlineData(Database_Settings.enum_DataCollectionMode.Full_Text_Only, "Text", "cherries", 1)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Full_Text_Only, "Text", "crawl home", 1)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Light_Text_Only, "Text", "pears", 1)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Light_Text_Only, "Text", "cherries", 0)>
    <InlineData(Database_Settings.enum_DataCollectionMode.Images_Only, "Images", "tree.png", 1)>
    Public Sub EachModeMatchesItsOwnFields(ByVal Mode As Database_Settings.enum_DataCollectionMode, ByVal What As String, ByVal Term As String, ByVal Matches As Integer)
        ' Cases: full text matches body words and the title, even with a space and in lower case.
        ' Light text matches stored keywords but not body words. An images-only session matches on
        ' the image address.
        Collected("Fields", Mode)
        TestData.Search("Fields", What, Term)
        ' The expected label is built from the count, e.g. 0 gives "0 Matches Found...", the text
        ' the light/cherries case must show.
        Assert.Equal(Matches & " Matches Found...", Form_Display.ResCount.Text)
    End Sub

    <Fact>
    Public Sub SearchRefusesWithoutASessionAndWhileTheSessionIsOpen()
        Collected("Busy", Database_Settings.enum_DataCollectionMode.Full_Text_Only)
        TestData.Click(Form_Display.Button4)
        ' With nothing chosen in DBlist, Button1 answers with a single message and does not
        ' search.
        Assert.Contains("must be selected first", TestData.Answering(DialogResult.OK, Sub() TestData.Click(Form_Display.Button1)).Single())
        Form_Display.DBlist.SelectedItem = "Busy"
        ' An entry in SessionInstanceCount under the session's name is what makes the search treat
        ' the session as open.
        SessionInstanceCount.Add("Busy", 1)
        Assert.Contains("currently open", TestData.Answering(DialogResult.OK, Sub() TestData.Click(Form_Display.Button1)).Single())
    End Sub

    <Fact>
    Public Sub AStoredPageStoredAgainIsUpdatedNotRepeated()
        Dim S As CrawlerSession = Collected("Again", Database_Settings.enum_DataCollectionMode.Full_Text_Only)
        Dim Store As New DataService
        Store.DatabaseSettings = S.DataService
        ' Same Path as the page Collected stored, so the store must replace that Page element
        ' rather than append a second one.
        Store.AddFull(New DataService.DSIndexInfo With {.Title = "Crawl Home Again", .Path = "http://orchard.example/index.html", .Keywords = "QUINCES", .Content = "Only quinces now.", .IndexDate = #1/2/2030#})
        Dim Pages As XmlElement = TestData.Store(S, "SEARCH")
        Assert.Equal(1, Pages.ChildNodes.Count)
        Assert.Equal("Crawl Home Again", Pages("Page").GetAttribute("Title"))
        Assert.Equal("Only quinces now.", Pages("Page")("Content").InnerText)
        ' The Date attribute is compared with CStr of the same value, so it is written in the
        ' current culture's default date format.
        Assert.Equal(CStr(#1/2/2030#), Pages("Page").GetAttribute("Date"))

        ' An address with an apostrophe is updated in place too.
        Dim Quoted As New DataService.DSIndexInfo With {.Title = "Tom's", .Path = "http://orchard.example/tom's.html", .Keywords = "N/A", .Content = "Plums.", .IndexDate = Now}
        Store.AddFull(Quoted)
        Store.AddFull(Quoted)
        ' The XPath counts pages by title. Storing the apostrophe URL twice must still leave
        ' exactly one.
        Assert.Equal(1, TestData.Store(S, "SEARCH").SelectNodes("Page[@Title=""Tom's""]").Count)

        ' So is a page in a later file of a session met again after another session's add.
        Dim Later As String = Path.Combine(S.DataService.StorageFolder, "Again_SEARCH_1.XML")
        File.WriteAllText(Later, "<Pages><Page URL=""http://orchard.example/late.html"" Title=""Late"" Keywords="""" Date=""""><Content /></Page></Pages>")
        ' A fresh XmlDataService replaces the shared instance, so no earlier state carries into
        ' the steps below.
        xDs = New XmlDataService
        Store.AddFull(Quoted)
        ' Adding for another session in between makes the next add for "Again" find its files
        ' anew. The update must land in the later file that already held late.html.
        Collected("Other", Database_Settings.enum_DataCollectionMode.Full_Text_Only)
        Store.AddFull(New DataService.DSIndexInfo With {.Title = "Later", .Path = "http://orchard.example/late.html", .Keywords = "N/A", .Content = "Late plums.", .IndexDate = Now})
        Dim LaterPages As New XmlDocument
        LaterPages.Load(Later)
        Assert.Equal("Later", LaterPages.SelectSingleNode("/Pages/Page/@Title").Value)
    End Sub

    <Fact>
    Public Sub AFailedAddOfTheOlderKindLeavesLaterImageAndAddressAddsFree()
        xDs.SessionName = Path.Combine(Path.GetTempPath(), "selraro-old")
        xDs.AddImageOLD(New DataService.DSIndexInfo With {.Path = "http://orchard.example/old.png"})
        xDs.AddEmailOLD(New DataService.DSIndexInfo With {.EmailAddress = "old@orchard.example"})
        ' The older add calls run against a temp path first. The new-style adds then run in a
        ' task, so a hang fails after 20000 ms instead of stopping the run. Wait returns False on
        ' timeout.
        Assert.True(Threading.Tasks.Task.Run(Sub() Collected("After", Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses)).Wait(20000))
        Assert.Equal({"grower@orchard.example"}, TestData.Search("After", "E-Mail Addresses", "grower"))
    End Sub

    <Fact>
    Public Sub DoubleClickingAResultOpensItsAddressInTheBrowser()
        Dim Log As String = Path.Combine(Application.StartupPath, "BrowserStub.log")
        ' Deleted up front so that the log existing later proves the stub was started by this
        ' test.
        File.Delete(Log)
        DefaultBrowser = "mono " & Path.Combine(Application.StartupPath, "BrowserStub.exe")
        Dim S As CrawlerSession = TestData.SaveSession("Open", Sub(C) C.DataService.DataCollectionMode = Database_Settings.enum_DataCollectionMode.Light_Text_Only)
        Dim Store As New DataService
        Store.DatabaseSettings = S.DataService
        ' The URL holds a space and a double quote, to check how the address is passed on the
        ' browser's command line.
        Store.AddLight(New DataService.DSIndexInfo With {.Title = "Odd", .Path = "http://orchard.example/a b""c.html", .Keywords = "N/A", .IndexDate = Now})
        TestData.Search("Open", "Text", "odd")
        Form_Display.SearchResults.Items(0).Selected = True
        ' OnDoubleClick is protected, so reflection raises the DoubleClick event without real
        ' mouse input.
        Dim DoubleClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

        ' With no browser found the busy window closes and the cursor comes back, here and in the
        ' collected-data browser.
        DefaultBrowser = ""
        DoubleClick.Invoke(Form_Display.SearchResults, New Object() {EventArgs.Empty})
        TestData.ClickLink(Form_Display.LinkLabel3)
        ' With DefaultBrowser empty nothing can be started. The cursor must still return to
        ' Default, on the main window and in BrowseDataBase, and no Busy window may remain.
        Assert.Equal(Cursors.Default, Form_Display.Cursor)
        Dim Browse As New BrowseDataBase
        Browse.Show()
        Browse.SearchResults.Items.Add(New ListViewItem({"Odd", "http://orchard.example/odd.html"})).Selected = True
        DoubleClick.Invoke(Browse.SearchResults, New Object() {EventArgs.Empty})
        Assert.Equal(Cursors.Default, Browse.Cursor)
        Browse.Close()
        Assert.Empty(Application.OpenForms.OfType(Of Busy)())
        ' The failed launch is recorded, unlike the searches in the first test, which must leave
        ' the log free of errors.
        Assert.Contains("<ERROR", File.ReadAllText(Application.StartupPath & "/Data/ErrorLog.XML"))

        DefaultBrowser = "mono " & Path.Combine(Application.StartupPath, "BrowserStub.exe")
        DoubleClick.Invoke(Form_Display.SearchResults, New Object() {EventArgs.Empty})
        Assert.True(TestData.WaitFor(Function() File.Exists(Log), 20))
        ' The stub must receive the quote escaped as %22, while the space reaches it unchanged.
        Assert.Equal("http://orchard.example/a b%22c.html", File.ReadAllText(Log).Trim())
    End Sub

    <Fact>
    Public Sub RecordCountAddsThePagesOfEverySessionsFiles()
        Dim One As CrawlerSession = Collected("One", Database_Settings.enum_DataCollectionMode.Full_Text_Only)
        Dim Two As CrawlerSession = Collected("Two", Database_Settings.enum_DataCollectionMode.Light_Text_Only)
        ' The extra file adds two pages to the session "Two".
        File.WriteAllText(Path.Combine(Two.DataService.StorageFolder, "Two_SEARCH_1.XML"), "<Pages><Page URL=""a""/><Page URL=""b""/></Pages>")
        ' One page from "One" plus one from Two's first file plus two from the extra file gives 4.
        ' The images and addresses each session also stored are not counted.
        Assert.Equal(4L, DS.GlobalRecordCount())
    End Sub
End Class
