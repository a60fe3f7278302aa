Imports System.IO

''' <summary>
''' The SQL Server data service, against the stand-in that tests/run starts on 127.0.0.1,14330.
''' </summary>
Public Class SqlTests
    Implements IDisposable
    ''' <summary>
    ''' Host and port separated by a comma, the SQL Server connection form.
    ''' </summary>
    Public Const Server As String = "127.0.0.1,14330"
    ' The password tests/run gives the stand-in; its ; = and & must reach the server as typed.
    Public Const Password As String = "stub;pass=word&"
    ''' <summary>
    ''' Eight characters of a new GUID give each test its own database, so tests never share tables.
    ''' </summary>
    Private Database As String = "crawl" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private Site As New TestSite

    Public Sub New()
        TestData.Reset()
        ' The ban list is not empty when the crawl in these tests runs.
        GBanlist.Add("banned.example")
        Form_Display = New DisplayForm
        Dim Master As New DataService
        ' The database is created through a connection to master, since it does not exist yet.
        Master.DatabaseSettings = Settings("master")
        Master.CreateDatabase(Database)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
            F.Close()
        Next
        Site.Dispose()
        Form_Display.Dispose()
    End Sub

    ''' <summary>
    ''' SQL authentication with the "sa" login, against the given database.
    ''' </summary>
    Private Function Settings(ByVal DatabaseName As String) As Database_Settings
        Dim D As New Database_Settings
        D.ServerName = Server
        D.SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.SQL
        D.UserName = "sa"
        D.Password = Password
        D.DataBaseName = DatabaseName
        Return D
    End Function

    ''' <summary>
    ''' Creates a session through the wizard with the SQL data service, as a user would.
    ''' </summary>
    Private Function WizardSession(ByVal Name As String, ByVal Mode As Database_Settings.enum_DataCollectionMode, ByVal Site As String) As Add_Modify_Datasource
        ' The wizard is stored in the shared Form_AddModifyDataSource as well as used locally.
        Form_AddModifyDataSource = New Add_Modify_Datasource
        Dim F As Add_Modify_Datasource = Form_AddModifyDataSource
        F.Show()
        F.SessionName.Text = Name
        TestData.Click(F.NextButton)
        F.RadioButton4.Checked = True
        F.UrlEntryPoint.Text = Site
        TestData.Click(F.NextButton)
        F.SQLAuthentication2.Checked = True
        F.Server.Text = Server
        F.UserName.Text = "sa"
        F.Password.Text = Password
        F.DatabaseName.Text = Database
        TestData.Click(F.NextButton)
        ' The enum value is used directly as the combo index, so combo items must follow the enum
        ' order.
        F.DataCollectionMode.SelectedIndex = Mode
        ' Pages 3 to 6 are four more Next clicks, the last of which finishes the wizard and saves
        ' the session.
        For Page As Integer = 3 To 6
            TestData.Click(F.NextButton)
        Next
        Return F
    End Function

    <Fact>
    Public Sub WizardBrowsesAndCreatesDatabasesAndFinishCreatesTheSessionsTables()
        Form_AddModifyDataSource = New Add_Modify_Datasource
        Form_AddModifyDataSource.Show()
        Form_CreateDatabase = New CreateNewDatabase With {.SQLServer = Server, .User = "sa", .Password = Password}
        Form_CreateDatabase.Show()
        Form_CreateDatabase.NewName.Text = Database & "b"
        ' The created name is written back into the open wizard's DatabaseName.
        TestData.Click(Form_CreateDatabase.CreateButton)
        Assert.Equal(Database & "b", Form_AddModifyDataSource.DatabaseName.Text)

        Form_DBBrowser = New DataBaseBrowser With {.AuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.SQL, .SQLSERVER = Server, .USERNAME = "sa", .Password = Password}
        Form_DBBrowser.Show()
        Assert.Contains(Database & "b", Form_DBBrowser.DBList.Items.Cast(Of String))
        Form_DBBrowser.DBList.SelectedItem = Database
        ' OK copies the selected database into the wizard, replacing the one just created.
        TestData.Click(Form_DBBrowser.OKButton)
        Assert.Equal(Database, Form_AddModifyDataSource.DatabaseName.Text)

        WizardSession("Tables", Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses, TestSite.Root & "index.html")
        Dim Store As New DataService
        Store.DatabaseSettings = Sess_Mgr.GetSession("Tables").DataService
        ' InitSQL opens the connection before the searches run against the session's tables.
        Store.InitSQL()
        Dim LV As New ListView
        Assert.Equal(0L, Store.Search("x", LV))
        Assert.Equal(0L, Store.SearchImg("x", LV))
        Assert.Equal(0L, Store.SearchEM("x", LV))
        ' Each search of the empty tables returns 0 and adds one placeholder row to the same
        ' ListView, giving three rows.
        Assert.Equal({"No Matches Found", "No Matches Found", "No Matches Found"}, LV.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray())
    End Sub

    <Fact>
    Public Sub CrawlStoresPagesImagesAndAddressesAndSearchFindsThem()
        WizardSession("Sql", Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses, TestSite.Root & "index.html")
        Assert.True(TestData.CrawlToEnd("Sql"))
        GStats.EndSession("Sql")

        ' The stored body keeps its HTML, so the excerpt carries "</p>". Only the length of the
        ' expected text is compared, because more may follow it.
        Assert.Equal({"Crawl Home|" & TestSite.Root & "index.html|plums and cherries.</p>"}, TestData.Search("Sql", "Text", "plums").Select(Function(R) Left(R, Len("Crawl Home|" & TestSite.Root & "index.html|plums and cherries.</p>"))).ToArray())
        Assert.Equal("1 Matches Found...", Form_Display.ResCount.Text)
        Assert.Equal(3, TestData.Search("Sql", "Images", TestSite.Root).Length)
        Assert.Equal({"nuts@orchard.example"}, TestData.Search("Sql", "E-Mail Addresses", "nuts"))
        Assert.Equal({"No Matches Found"}, TestData.Search("Sql", "Text", "zebra"))
        ' Two pages were stored by the crawl, and only pages are counted.
        Assert.Equal(2L, DS.GlobalRecordCount())
    End Sub

    <Fact>
    Public Sub LightSessionsListTitleAndUrlAndAStoredUrlIsUpdated()
        WizardSession("Light", Database_Settings.enum_DataCollectionMode.Light_Text_Only, TestSite.Root & "index.html")
        Dim Store As New DataService
        Store.DatabaseSettings = Sess_Mgr.GetSession("Light").DataService
        Store.InitSQL()
        Store.AddLight(New DataService.DSIndexInfo With {.Title = "O'Neil's Orchard", .Path = "http://orchard.example/it's", .Keywords = "PEARS", .IndexDate = Now})
        ' Same URL with an apostrophe: the second add must update the first row rather than add
        ' one.
        Store.AddLight(New DataService.DSIndexInfo With {.Title = "O'Neil's Orchard Again", .Path = "http://orchard.example/it's", .Keywords = "QUINCES", .IndexDate = Now})
        ' CloseSQL ends this store's connection before the search opens its own.
        Store.CloseSQL()
        Assert.Equal({"O'Neil's Orchard Again|http://orchard.example/it's"}, TestData.Search("Light", "Text", "quinces"))
        ' The old keyword no longer matches, because the update replaced it.
        Assert.Equal({"No Matches Found"}, TestData.Search("Light", "Text", "pears"))
    End Sub

    <Fact>
    Public Sub WindowsAuthenticationIsRefusedAndLogged()
        Dim Store As New DataService
        Store.DatabaseSettings = Settings(Database)
        Store.DatabaseSettings.SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.Windows
        ' Windows authentication makes InitSQL fail, and the reason is written as the newest ERROR
        ' entry in the error log.
        Assert.False(Store.InitSQL())
        Dim Log As New XmlDocument
        Log.Load(Application.StartupPath & "/Data/ErrorLog.XML")
        Assert.Contains("Kerberos", Log.SelectSingleNode("/Errors/ERROR[last()]/Message").InnerText)
    End Sub
End Class
