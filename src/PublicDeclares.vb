' Holds the application-wide singletons, open form references and shared hit tables, and the Main
' entry point. Main sets up the session manager, display form and services, then loads options
' before showing the splash screen. It then checks the evaluation period and loads the ban list
' before running the display form's message loop. LoadOptions writes DefaultBrowser here and logs
' through ELog, so both must exist first.
Option Explicit On


Module PublicDeclares
    ''' <summary>
    ''' Created when the module starts, then replaced by a new instance in Main before options are
    ''' loaded.
    ''' </summary>
    Public ELog As New selraro.ErrorLOG
    Public xDs As New selraro.XmlDataService
    Public DS As New selraro.DataService
    Public COptions As New selraro.CrawlerOptions
    Public DefaultBrowser As String
    Public EvalDaysleft As Int16
    Public CrawlerCount As Int64
    Public GStats As New stats
    Public Form_SessionList As SessionList
    Public Form_DBBrowser As DataBaseBrowser
    Public Form_Display As DisplayForm
    Public Form_CreateDatabase As CreateNewDatabase
    Public Form_AddModifyDataSource As Add_Modify_Datasource
    Public Form_AddModifySiteList As Add_Modify_SiteExploreList
    Public Form_SiteList As SiteList_Template
    Public Form_Browse As BrowseDataBase
    Public Form_Options As Options
    Public Form_Menu As System.Windows.Forms.Menu
    Public Form_CreateSearch As CreateSearchEngine
    Public GBanlist As Collection
    Public Sess_Mgr As SessionManager
    Public OpenInstances As SessionCollection = New SessionCollection
    Public IPLIST As Hashtable = New Hashtable
    Public SessionInstanceCount As Hashtable = New Hashtable
    Public Hits As Hashtable = New Hashtable
    Public ImageHits As Hashtable = New Hashtable
    Public EmailHits As Hashtable = New Hashtable
    Public Form_ErrorLog As ErrorLogForm
    Public Form_GlobalStatistics As GlobalStats
    Public F_Splash As Splash
    Public MConsole As MunchConsole
    Public Sub Main()


        Sess_Mgr = New SessionManager
        Form_Display = New selraro.DisplayForm

        DS = New selraro.DataService
        ELog = New selraro.ErrorLOG

        COptions.LoadOptions()
        F_Splash = New selraro.Splash
        F_Splash.Show()
        ' Busy-waits, pumping window messages so the splash can paint and set IsDone; no other
        ' work runs until it does.
        Do Until F_Splash.IsDone = True
            Application.DoEvents()
        Loop
        F_Splash.Close()
        F_Splash = Nothing


        EvalDaysleft = GetEvalDays()
        ' The returned Double is rounded to Int16, so 14.6 days after first run gives 0.4,
        ' returned as 0, and the program ends here before Application.Run.
        If EvalDaysleft <= 0 Then
            MsgBox("Evaluation period has expired. Please obtain the retail version of Web Crawler 1.1 from www.brivatix.example")
            End
        End If


        Tools.LoadBanList()

        Application.Run(Form_Display)
    End Sub
    Public Function GetEvalDays() As Int16
        Dim RVal As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\BRIVATIX", "EFT", "NA")
        ' GetValue returns Nothing when the key is absent on Windows and the default "NA" on Mono;
        ' either way a first run stores the current time and grants 15 days.
        If IsNothing(RVal) OrElse RVal = "NA" Then
            My.Computer.Registry.CurrentUser.CreateSubKey("BRIVATIX")
            ' SetValue stores the Date as text, which CDate parses back with the current culture.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\BRIVATIX", "EFT", Now)
            Return 15
        Else
            ' For example, a value stored 5.2 days ago gives 15 - 5.2 = 9.8, which becomes 10 on
            ' return.
            Dim ReturnVal = 15 - Now.Subtract(CDate(RVal)).TotalDays
            Return ReturnVal
        End If
    End Function
End Module
