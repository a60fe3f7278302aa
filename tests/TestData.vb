Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts the program's data files back to their shipped, empty state and builds sessions the way
''' the wizard does.
''' </summary>
Module TestData
    Public Function Reset()
        File.WriteAllText(Application.StartupPath & "/Data/Sessions.xml", "<Sessions></Sessions>")
        File.WriteAllText(Application.StartupPath & "/Data/SiteTemplate.xml", "<SiteTemplates></SiteTemplates>")
        File.WriteAllText(Application.StartupPath & "/Data/banlist.xml", "<BanList></BanList>")
        File.WriteAllText(Application.StartupPath & "/Data/ErrorLog.XML", "<Errors></Errors>")
        File.WriteAllText(Application.StartupPath & "/Data/options.xml", "<Options><TagFilter Attribute=""href"">a</TagFilter><Priority>2</Priority><SleepTime>750</SleepTime><IRTO>29000</IRTO></Options>")
        If Directory.Exists(Application.StartupPath & "/Queues") Then Directory.Delete(Application.StartupPath & "/Queues", True)
        Sess_Mgr = New SessionManager
        COptions.LoadOptions()
        COptions.ThreadTimeoutInterval = 0
        Tools.LoadBanList()
        OpenInstances = New SessionCollection
        GStats = New stats
        SessionInstanceCount.Clear()
        IPLIST.Clear()
        Hits.Clear()
        ImageHits.Clear()
        EmailHits.Clear()
        xDs = New XmlDataService
    End Function

    ''' <summary>
    ''' A session stored in XML under a fresh folder, saved and queued as the wizard's Finish does.
    ''' </summary>
    Public Function SaveSession(ByVal Name As String, ByVal ParamArray Sites() As String) As CrawlerSession
        Return SaveSession(Name, Nothing, Sites)
    End Function

    Public Function SaveSession(ByVal Name As String, ByVal Configure As Action(Of CrawlerSession), ByVal ParamArray Sites() As String) As CrawlerSession
        Dim S As New CrawlerSession
        S.Name = Name
        S.CrawlerMode = CrawlerSession.enum_CrawlerMode.Freewill
        S.FreewillMode = CrawlerSession.enum_FreewillMode.URLEntryPoint
        For Each Site As String In Sites
            S.SiteList.Add(Site)
        Next
        S.StartIP = "..."
        S.EndIP = "..."
        S.Workers = 1
        S.DownloadSizeLimit = 100
        S.DataService.DataServiceProvider = Database_Settings.enum_DataBaseType.XML
        S.DataService.StorageFolder = Path.Combine(Path.GetTempPath(), "selraro-" & Name & "-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(S.DataService.StorageFolder)
        S.DataService.BaseTableName = Name
        S.DataService.DataCollectionMode = Database_Settings.enum_DataCollectionMode.Full_Text_Only
        If Not IsNothing(Configure) Then Configure(S)
        Sess_Mgr.AddSession(S)
        Directory.CreateDirectory(Application.StartupPath & "/Queues/" & Name)
        Dim Q As New QueueService
        Q.WorkingDirectory = Name
        Q.CreateMasterQueue()
        Q.Add(S.SiteList)
        Return S
    End Function

    ''' <summary>
    ''' Opens the session from the main window as the session list does and waits until its
    ''' workers have stopped.
    ''' </summary>
    Public Function CrawlToEnd(ByVal Name As String) As Boolean
        If IsNothing(Form_Display) Then Form_Display = New DisplayForm
        Form_Display.StartCrawler(Name, Sess_Mgr.GetSession(Name).Workers)
        Return WaitFor(Function() OpenInstances.OpenSessions.Where(Function(O) O.SessionName = Name).All(Function(O) O.WebCrawlers.All(Function(W) W.WebCrawler.Finished)), 60)
    End Function

    ''' <summary>
    ''' The entries of one of the session's XML store files, or Nothing when it was not written.
    ''' </summary>
    Public Function Store(ByVal S As CrawlerSession, ByVal Kind As String) As XmlElement
        Dim FileName As String = Path.Combine(S.DataService.StorageFolder, S.Name & "_" & Kind & "_0.XML")
        If Not File.Exists(FileName) Then Return Nothing
        Dim X As New XmlDocument
        X.Load(FileName)
        Return X.DocumentElement
    End Function

    ''' <summary>
    ''' Opens the search panel, chooses the session and the search mode, types the term and presses
    ''' Search; returns the result rows, their columns joined by |.
    ''' </summary>
    Public Function Search(ByVal Name As String, ByVal What As String, ByVal Term As String) As String()
        TestData.Click(Form_Display.Button4)
        Form_Display.DBlist.SelectedItem = Name
        Form_Display.SearchWhat.SelectedItem = What
        Form_Display.TextBox1.Text = Term
        TestData.Click(Form_Display.Button1)
        Return Form_Display.SearchResults.Items.Cast(Of ListViewItem).Select(Function(I) String.Join("|", I.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(SI) SI.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Clicks a link label as a user would.
    ''' </summary>
    Public Sub ClickLink(ByVal Link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, New Object() {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub

    ''' <summary>
    ''' Clicks a button of a form that is not shown.
    ''' </summary>
    Public Sub Click(ByVal Button As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Button, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs Action and answers every message box it shows with Answer, as a user would; returns
    ''' the texts of those messages.
    ''' </summary>
    Public Function Answering(ByVal Answer As DialogResult, ByVal Action As Action) As List(Of String)
        Dim Messages As New List(Of String)
        Dim T As New Timer
        T.Interval = 100
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If F.GetType().Name = "MessageBoxForm" Then
                                       Messages.Add(CStr(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                                       F.DialogResult = Answer
                                   End If
                               Next
                           End Sub
        T.Start()
        Try
            Action()
        Finally
            T.Stop()
            T.Dispose()
        End Try
        Return Messages
    End Function

    ''' <summary>
    ''' Waits, at most Seconds, until Done is true.
    ''' </summary>
    Public Function WaitFor(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return Done()
    End Function
End Module
