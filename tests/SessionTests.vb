Imports System.IO

''' <summary>
''' Sessions and options from the main window: the wizard, site-list templates, the session list
''' and the Options dialog.
''' </summary>
Public Class SessionTests
    Implements IDisposable
    ''' <summary>
    ''' Each test instance gets its own folder. The ampersand in the name is kept there so the
    ''' wizard summary and the stored setting must carry it unchanged.
    ''' </summary>
    Private Folder As String = Path.Combine(Path.GetTempPath(), "selraro-wizard-&-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        TestData.Reset()
        ' Made before the wizard runs so the storage folder typed into it already exists.
        Directory.CreateDirectory(Folder)
        Form_Display = New DisplayForm
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied to an array first because closing a form removes it from that
        ' collection while it is being walked.
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
            F.Close()
        Next
        Form_Display.Dispose()
    End Sub

    Private Function OpenWizard(Optional ByVal LoadThisSession As String = "") As Add_Modify_Datasource
        ' The wizard is also stored in the shared Form_AddModifyDataSource, which other dialogs
        ' use to fill its fields. The site-list template test relies on this. LoadThisSession is
        ' set before Show so the named session's values appear when the form loads; an empty name
        ' starts a new session.
        Form_AddModifyDataSource = New Add_Modify_Datasource
        Form_AddModifyDataSource.LoadThisSession = LoadThisSession
        Form_AddModifyDataSource.Show()
        Return Form_AddModifyDataSource
    End Function

    ''' <summary>
    ''' Clicks Next and returns the messages it showed.
    ''' </summary>
    Private Function NextPage(ByVal F As Add_Modify_Datasource) As List(Of String)
        ' Every message box shown during the click is answered with OK, so a refusal cannot leave
        ' the test waiting.
        Return TestData.Answering(DialogResult.OK, Sub() TestData.Click(F.NextButton))
    End Function

    <Fact>
    Public Sub WizardFinishSavesTheSessionSeedsItsQueueAndSummarisesIt()
        Dim F As Add_Modify_Datasource = OpenWizard()
        F.SessionName.Text = "Tom's Garden"
        Assert.Empty(NextPage(F))
        ' Index 1 of the crawler modes becomes SiteRestricted, as asserted below. LinkLabel4 adds
        ' the typed root to the site list.
        F.SelectedCrawlerMode.SelectedIndex = 1
        F.SiteResAddSite.Text = TestSite.Root
        TestData.ClickLink(F.LinkLabel4)
        Assert.Empty(NextPage(F))
        F.SelectDatabaseType.SelectedIndex = 1
        F.XMLPath.Text = Folder
        Assert.Empty(NextPage(F))
        ' Combo index 5 becomes Full_Text_Images_Email_Addresses.
        F.DataCollectionMode.SelectedIndex = 5
        Assert.Empty(NextPage(F))
        F.Schedulemode.SelectedIndex = 1
        ' For days 1 and 3 (Monday and Wednesday), each day is checked, then selected, then given
        ' times. The times typed apply to the selected day, so Wednesday keeps stop time "17:03"
        ' while Monday keeps "17:01".
        For Each Day As Integer In {1, 3}
            F.Weekdays.SetItemChecked(Day, True)
            F.Weekdays.SelectedIndex = Day
            F.StartTime.Text = "08:00"
            F.StopTime.Text = "17:0" & Day
        Next
        Assert.Empty(NextPage(F))
        F.KeyWordMust.Text = "walnuts"
        Assert.Empty(NextPage(F))
        ' The summary page must show the name, the keyword and the folder before the last Next
        ' saves the session.
        Assert.Contains("Tom's Garden", F.FinSettings.Text)
        Assert.Contains("walnuts", F.FinSettings.Text)
        Assert.Contains(Folder, F.FinSettings.Text)
        Assert.Empty(NextPage(F))

        Dim S As CrawlerSession = Sess_Mgr.GetSession("Tom's Garden")
        Assert.Equal(CrawlerSession.enum_CrawlerMode.SiteRestricted, S.CrawlerMode)
        ' SiteList and KeywordMust are read from index 1 for their first entry.
        Assert.Equal(TestSite.Root, S.SiteList(1))
        Assert.Equal(Folder, S.DataService.StorageFolder)
        Assert.Equal(Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses, S.DataService.DataCollectionMode)
        Assert.Equal(c_Scheduling.SchedulingMode.WeeklySchedule, S.Scheduling.Mode)
        Assert.True(S.Scheduling.Monday.Enabled And S.Scheduling.Wednesday.Enabled And Not S.Scheduling.Tuesday.Enabled)
        Assert.Equal("17:03", S.Scheduling.Wednesday.StopTime)
        Assert.Equal("walnuts", S.KeywordMust(1))
        Dim Master As New XmlDocument
        ' The queue folder is named after the session, apostrophe included, and the master queue
        ' must hold one host with Status 0.
        Master.Load(Application.StartupPath & "/Queues/Tom's Garden/MasterQueue.Xml")
        Assert.Equal("127001", Master.SelectSingleNode("/Hosts/Host[@Status='0']").InnerText)
    End Sub

    <Fact>
    Public Sub WizardRefusesEachPageThatIsNotFilledIn()
        ' A session called "Taken" already exists, so the name check has something to collide
        ' with.
        TestData.SaveSession("Taken")
        Dim F As Add_Modify_Datasource = OpenWizard()
        Assert.Contains("You must name the session", NextPage(F).Single())
        F.SessionName.Text = "Taken"
        Assert.Contains("There is already a session named Taken", NextPage(F).Single())
        F.SessionName.Text = "Fresh"
        ' The reply here is ignored; the valid name only needs to move the wizard to the next
        ' page.
        NextPage(F)

        ' RadioButton4 with an empty entry point is refused. Each crawler mode then demands its
        ' own list, sites for index 1 and pages for index 2.
        F.RadioButton4.Checked = True
        F.UrlEntryPoint.Text = ""
        Assert.Contains("URL Entry Point", NextPage(F).Single())
        F.SelectedCrawlerMode.SelectedIndex = 1
        Assert.Contains("Web Site(s) to Explore", NextPage(F).Single())
        F.SelectedCrawlerMode.SelectedIndex = 2
        Assert.Contains("Web Pages(s) to Explore", NextPage(F).Single())
        F.SpecPageAddPage.Text = TestSite.Root & "page2.html"
        TestData.ClickLink(F.LinkLabel5)
        NextPage(F)

        ' With SQL authentication chosen, the fields are demanded one at a time. Filling each one
        ' in turn brings up the message for the next, from user name to password, server and
        ' database.
        F.SQLAuthentication2.Checked = True
        Assert.Contains("SQL user name", NextPage(F).Single())
        F.UserName.Text = "sa"
        Assert.Contains("SQL password", NextPage(F).Single())
        F.Password.Text = "pw"
        Assert.Contains("SQL Server before", NextPage(F).Single())
        F.Server.Text = "127.0.0.1"
        Assert.Contains("SQL Database", NextPage(F).Single())
        ' Switching to database type 1 trades the SQL fields for a storage folder, which is
        ' required too.
        F.SelectDatabaseType.SelectedIndex = 1
        Assert.Contains("storage folder", NextPage(F).Single())
    End Sub

    <Fact>
    Public Sub SiteListTemplatesAreMadeChangedChosenAndRemoved()
        Dim T As New Add_Modify_SiteExploreList
        T.Show()
        Assert.Contains("You must name the site list", TestData.Answering(DialogResult.OK, Sub() TestData.Click(T.Button2)).Single())
        T.WebsiteURL.Text = "http://a.example/"
        ' LinkLabel5 adds the typed address. Adding the same address again is refused with a
        ' message.
        TestData.ClickLink(T.LinkLabel5)
        T.WebsiteURL.Text = "http://a.example/"
        Assert.Contains("You already have", TestData.Answering(DialogResult.OK, Sub() TestData.ClickLink(T.LinkLabel5)).Single())
        T.TemplateName.Text = "Fruit"
        TestData.Click(T.Button2)

        Dim Again As New Add_Modify_SiteExploreList
        Again.Show()
        Again.TemplateName.Text = "Fruit"
        Again.SiteList.Items.Add("http://b.example/")
        Assert.Contains("There is already a site list named", TestData.Answering(DialogResult.OK, Sub() TestData.Click(Again.Button2)).Single())

        Dim Change As New Add_Modify_SiteExploreList
        ' Modify mode with SiteListName loads the stored "Fruit" template, which holds the one
        ' site added above.
        Change.Mode = "Modify"
        Change.SiteListName = "Fruit"
        Change.Show()
        Assert.Equal(1, Change.SiteList.Items.Count)
        ' "Nuts" is saved by the second form so that renaming the loaded template to that name is
        ' refused.
        Again.TemplateName.Text = "Nuts"
        TestData.Click(Again.Button2)
        Change.TemplateName.Text = "Nuts"
        Assert.Contains("There is already a site list named", TestData.Answering(DialogResult.OK, Sub() TestData.Click(Change.Button2)).Single())
        Change.TemplateName.Text = "Fruits"
        Change.SiteList.Items.Add("http://b.example/")
        TestData.Click(Change.Button2)
        ' Only "Fruits" remains: the rename replaced "Fruit", and "Nuts" is removed here.
        Tools.RemoveSiteList("Nuts")

        Dim F As Add_Modify_Datasource = OpenWizard()
        Form_SiteList = New SiteList_Template
        ' ListBoxToPop "SiteRes" makes OK copy the chosen template's sites into the wizard's
        ' site-restricted list.
        Form_SiteList.ListBoxToPop = "SiteRes"
        Form_SiteList.Show()
        Assert.Equal({"Fruits"}, Form_SiteList.TemplateList.Items.Cast(Of String).ToArray())
        Form_SiteList.TemplateList.SelectedIndex = 0
        TestData.Click(Form_SiteList.OKButton)
        Assert.Equal({"http://a.example/", "http://b.example/"}, F.SiteResSiteList.Items.Cast(Of String).ToArray())

        Form_SiteList = New SiteList_Template
        Form_SiteList.Show()
        Form_SiteList.TemplateList.SelectedIndex = 0
        TestData.ClickLink(Form_SiteList.RemoveLink)
        Assert.Equal(0, Form_SiteList.TemplateList.Items.Count)
        Dim Templates As New XmlDocument
        Templates.Load(Application.StartupPath & "/Data/SiteTemplate.xml")
        ' Removing the last template leaves the template file's root element with no children.
        Assert.Equal(0, Templates.DocumentElement.ChildNodes.Count)
    End Sub

    <Fact>
    Public Sub SessionListModifiesRenamesResetsAndRemovesSessions()
        ' An entry URL without a trailing slash is passed. The wizard shows it below with "/"
        ' appended.
        TestData.SaveSession("Old", Sub(C) C.KeywordMust.Add("walnuts"), TestSite.Root & "index.html")
        Form_SessionList = New SessionList
        Form_SessionList.Show()

        Assert.Contains("You must select a session", TestData.Answering(DialogResult.OK, Sub() TestData.ClickLink(Form_SessionList.Modify)).Single())
        Form_SessionList.ListBox1.SelectedItem = "Old"
        SessionInstanceCount.Add("Old", 1)
        ' LinkLabel1 resets the selected session, and it refuses while SessionInstanceCount lists
        ' the session as open.
        Assert.Contains("currently open", TestData.Answering(DialogResult.OK, Sub() TestData.ClickLink(Form_SessionList.LinkLabel1)).Single())
        SessionInstanceCount.Clear()

        Dim F As Add_Modify_Datasource = OpenWizard("Old")
        Assert.Equal("Old", F.SessionName.Text)
        Assert.Equal(TestSite.Root & "index.html/", F.UrlEntryPoint.Text)
        F.SessionName.Text = "New"
        ' Pages 0 to 6 are seven Next clicks. The last one saves the renamed session.
        For Page As Integer = 0 To 6
            Assert.Empty(NextPage(F))
        Next
        Assert.Equal({"New"}, Form_SessionList.ListBox1.Items.Cast(Of String).ToArray())
        Assert.Equal({"walnuts"}, Sess_Mgr.GetSession("New").KeywordMust.Cast(Of String).ToArray())
        ' The rename moves the queue folder to the new name and leaves no folder under the old
        ' one.
        Assert.True(Directory.Exists(Application.StartupPath & "/Queues/New"))
        Assert.False(Directory.Exists(Application.StartupPath & "/Queues/Old"))

        Dim Q As New QueueService
        Q.WorkingDirectory = "New"
        ' After a URL has been taken from the queue, a reset answered Yes must mark the link New
        ' again in the host file.
        Q.GetURL()
        Form_SessionList.ListBox1.SelectedItem = "New"
        TestData.Answering(DialogResult.Yes, Sub() TestData.ClickLink(Form_SessionList.LinkLabel1))
        Dim Host As New XmlDocument
        Host.Load(Application.StartupPath & "/Queues/New/127001.xml")
        Assert.Equal("New", Host.SelectSingleNode("/Addresses/Link/@Status").Value)
        For Each QueueFile As String In Directory.GetFiles(Application.StartupPath & "/Queues/New")
            File.Delete(QueueFile)
        Next
        ' With every queue file deleted, a reset must rebuild the host file.
        TestData.Answering(DialogResult.Yes, Sub() TestData.ClickLink(Form_SessionList.LinkLabel1))
        Assert.True(File.Exists(Application.StartupPath & "/Queues/New/127001.xml"))

        Form_SessionList.ListBox1.SelectedItem = "New"
        ' LinkLabel3 answered Yes removes the session together with its queue folder.
        TestData.Answering(DialogResult.Yes, Sub() TestData.ClickLink(Form_SessionList.LinkLabel3))
        Assert.Equal(0, Sess_Mgr.GetSessionList().Count)
        Assert.False(Directory.Exists(Application.StartupPath & "/Queues/New"))
    End Sub

    <Fact>
    Public Sub OptionsShowStoreAndReloadSettingsBanListAndLinkFilters()
        ' Set to a value other than the one LinkLabel1 applies, so the dialog's display and the
        ' later change can both be checked.
        COptions.ThreadTimeoutInterval = 5000
        Form_Options = New Options
        Form_Options.Show()
        Assert.Equal(5000, Form_Options.CrawlerSleepTime.Value)
        ' LinkLabel1 puts fixed values into COptions at once: 750 and 29000.
        TestData.ClickLink(Form_Options.LinkLabel1)
        Assert.Equal(750, COptions.ThreadTimeoutInterval)
        Assert.Equal(29000, COptions.InternetResourceTimeout)
        Form_Options.Listbox1.SelectedIndex = 4
        Form_Options.InetDLTimeOut.Value = 500
        ' Setting Value does not raise Scroll, so OnScroll is invoked to run the label update. 500
        ' ms is shown as 0.5 seconds.
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form_Options.InetDLTimeOut, New Object() {EventArgs.Empty})
        Assert.Equal("Downloads will timeout after 0.5 seconds.", Form_Options.InetDLTimeoutLabel.Text)

        Dim B As New banlist
        B.Show()
        B.NewEntry.Text = "banned.example"
        TestData.ClickLink(B.AddLink)
        TestData.Click(B.OKButton)
        Assert.Equal({"banned.example"}, GBanlist.Cast(Of String).ToArray())

        Dim L As New linkfiltering
        L.Show()
        L.TagName.Text = "frame"
        L.AttributeName.Text = "src"
        TestData.ClickLink(L.AddLink)
        TestData.Click(L.OKButton)
        ' Button1 saves the options. Reloading them and the ban list from storage must then give
        ' back what was set.
        TestData.Click(Form_Options.Button1)

        COptions.LoadOptions()
        Tools.LoadBanList()
        Assert.Equal(Threading.ThreadPriority.Highest, COptions.ThreadPriority)
        Assert.Equal(750, COptions.ThreadTimeoutInterval)
        Assert.Equal("src", COptions.LinkFilter("frame"))
        ' Adding the frame filter keeps the existing a/href filter.
        Assert.Equal("href", COptions.LinkFilter("a"))
        Assert.Equal({"banned.example"}, GBanlist.Cast(Of String).ToArray())
    End Sub
End Class
