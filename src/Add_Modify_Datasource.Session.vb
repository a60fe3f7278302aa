' Runs a multi-page wizard that gathers crawler session settings, checks each page before moving
' on, shows a rich-text summary, and on Finish turns the form's controls into a CrawlerSession.
' The page on screen is held in pagenumber: NextButton_Click and PrevButton_Click step it,
' DisplayInfoPage renders it, and ValidateStep gates each forward step. When LoadThisSession names
' an existing session, Load records it as OriginalName and LoadSession fills the controls, and
' CreateSession then edits that entry instead of adding one. For a new session, CreateSession
' saves it and creates its queue folder, its SQL tables through CreateDataStore, and a master
' queue seeded with the site list. Option Compare Text makes every string comparison in this file
' case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class Add_Modify_Datasource
    Inherits System.Windows.Forms.Form
#Region " Methods "

    ''' <summary>
    ''' Builds the RTF for the Finished page by appending one fragment per setting to the function's
    ''' own name, which VB returns as the result. The color table defines white as entry 1 and black
    ''' as entry 2, and \cf1 switches the text to white. Only the entries for the chosen crawler
    ''' mode and the chosen data provider are included.
    ''' </summary>
    Public Function DisplaySettings() As String
        Dim i As Int16

        'Format the string that will be rtf displayed
        DisplaySettings = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fswiss\fcharset0 Arial;}}"
        DisplaySettings = DisplaySettings & "{\colortbl ;\red255\green255\blue255;\red0\green0\blue0;}"
        DisplaySettings = DisplaySettings & "{\*\generator garnotixWC1;}\f0\fs20"
        DisplaySettings = DisplaySettings & "\cf1 \b Session Name: \b0 " & SessionName.Text & "\par"
        DisplaySettings += "\par\b Crawler Mode: \b0 " & SelectedCrawlerMode.SelectedItem & "\par"

        ' Index 0 is Free Will, 1 is Site Restricted and 2 is Page Restricted, matching
        ' SelectedCrawlerMode_SelectedIndexChanged.
        Select Case SelectedCrawlerMode.SelectedIndex
            Case 0
                If RadioButton3.Checked = True Then
                    DisplaySettings = DisplaySettings & "\tab IP Discovery \par"
                    DisplaySettings = DisplaySettings & "\tab \tab \i [" & sIP1.Text & "." & sIP2.Text & "." & sIP3.Text & "." & sIP4.Text
                    DisplaySettings = DisplaySettings & " - " & eIP1.Text & "." & eIP2.Text & "." & eIP3.Text & "." & eIP4.Text & "] \i0 \par"
                Else
                    DisplaySettings = DisplaySettings & "\tab URL Entry Point\par"
                    DisplaySettings = DisplaySettings & "\tab \tab \i " & UrlEntryPoint.Text & "\i0 \par"
                End If
            Case 1
                ' Each listed site becomes its own italic, tab-indented line, and an empty list
                ' adds nothing under the mode heading.
                For i = 0 To SiteResSiteList.Items.Count - 1
                    DisplaySettings += "\tab \i " & SiteResSiteList.Items(i) & " \i0 \par"
                Next
            Case 2
                For i = 0 To SpecPagePageList.Items.Count - 1
                    DisplaySettings += "\tab \i " & SpecPagePageList.Items(i) & " \i0 \par"
                Next
        End Select

        DisplaySettings += "\par\b Data Service Provider: \b0" & SelectDatabaseType.SelectedItem & " \par"
        If SelectDatabaseType.SelectedIndex = 1 Then 'XML
            ' Backslash starts an RTF control word, so each one in the path is doubled: C:\Data
            ' becomes C:\\Data and renders as C:\Data.
            DisplaySettings = DisplaySettings & "\tab \i " & XMLPath.Text.Replace("\", "\\") & " \i0 \par"
        End If

        If SelectDatabaseType.SelectedIndex = 0 Then ' SQL
            ' The server name is escaped the same way, since a name such as host\instance contains
            ' a backslash.
            DisplaySettings = DisplaySettings & "\tab  SQL Server:\i " & Server.Text.Replace("\", "\\") & "\i0 \par"
            ' A checked SQLAuthentication1 means Windows authentication and anything else means
            ' SQL authentication, the same reading that CreateSession and LoadSession use.
            If SQLAuthentication1.Checked Then
                DisplaySettings += "\tab Authentication Mode:\i Windows Authentication \i0 \par"
            Else
                DisplaySettings += "\tab Authentication Mode:\i SQL Authentication \i0 \par"
            End If
            DisplaySettings = DisplaySettings & "\tab   Database:\i " & DatabaseName.Text & "  \i0 \par"

        End If
        DisplaySettings += "\par\b Data Collection Mode: \b0" & DataCollectionMode.SelectedItem & "\par"
        DisplaySettings = DisplaySettings & "\tab Workers: " & WorkerCount.Value & "\par"
        DisplaySettings += "\tab Home Page Only: " & CollectHomePageOnly.Checked.ToString & "\par"
        DisplaySettings += "\tab Remove Scripts: " & RemoveScripts.Checked.ToString & "\par"
        DisplaySettings += "\tab Remove HTML Tags: " & RemoveHTMLTAGS.Checked.ToString & "\par"
        DisplaySettings += "\tab Maximum Download Size: " & DownloadSize.Value & "KB \par"
        DisplaySettings += "\par\b Scheduling Mode: \b0" & Schedulemode.SelectedItem & "\par\par"
        DisplaySettings += "\b Keyword Filtering: \b0 \par"
        DisplaySettings += "\tab Pages Must Contain: \par"
        Dim S As String
        ' Every line of the box is listed, blank ones included, while "None Provided" appears only
        ' when the box holds no text at all.
        For Each S In KeyWordMust.Lines
            DisplaySettings += "\tab \tab \i " & S & "\i0 \par"
        Next
        If KeyWordMust.TextLength = 0 Then DisplaySettings += "\tab \tab \i None Provided \i0 \par"
        DisplaySettings += "\tab Can Not Contain: \par"
        For Each S In KeywordNot.Lines
            DisplaySettings = DisplaySettings & "\tab \tab \i " & S & "\i0 \par"
        Next
        ' This placeholder also switches the text color back to entry 0, the default.
        If KeywordNot.TextLength = 0 Then DisplaySettings += "\tab \tab \i None Provided \i0 \cf0 \par"

    End Function

    ''' <summary>
    ''' Copies the wizard's controls into a new CrawlerSession and stores it. It either edits the
    ''' stored session named OriginalName, or adds a new session with its queue folder, data store
    ''' and seeded master queue. The IP range and the SQL server fields are copied whatever mode is
    ''' chosen, so they are kept even when unused.
    ''' </summary>
    Private Function CreateSession()
        Dim c_Session As New CrawlerSession

        With c_Session
            .Name = SessionName.Text
            .HomePageOnly = CollectHomePageOnly.Checked

            Select Case SelectedCrawlerMode.SelectedIndex
                Case 0
                    .CrawlerMode = CrawlerSession.enum_CrawlerMode.Freewill
                    If RadioButton3.Checked = True Then
                        .FreewillMode = CrawlerSession.enum_FreewillMode.IpDiscovery
                    Else
                        .FreewillMode = CrawlerSession.enum_FreewillMode.URLEntryPoint
                        ' In URL entry mode the single entry URL is the only seed, and IP
                        ' discovery adds nothing to SiteList.
                        .SiteList.Add(UrlEntryPoint.Text)
                    End If

                Case 1
                    .CrawlerMode = CrawlerSession.enum_CrawlerMode.SiteRestricted
                    Dim i As Integer
                    For i = 0 To SiteResSiteList.Items.Count - 1
                        .SiteList.Add(SiteResSiteList.Items(i))
                    Next

                Case 2
                    .CrawlerMode = CrawlerSession.enum_CrawlerMode.PageRestricted
                    Dim i As Integer
                    For i = 0 To SpecPagePageList.Items.Count - 1
                        .SiteList.Add(SpecPagePageList.Items(i))
                    Next

            End Select
            .StartIP = sIP1.Text & "." & sIP2.Text & "." & sIP3.Text & "." & sIP4.Text
            .EndIP = eIP1.Text & "." & eIP2.Text & "." & eIP3.Text & "." & eIP4.Text
            ' Convert.ToInt16 throws an OverflowException for values outside the Int16 range, so
            ' the worker count must stay within it.
            .Workers = Convert.ToInt16(WorkerCount.Value)
            ' The combo box index is stored directly as the provider. Its item order must
            ' therefore match enum_DataBaseType for the MSSQL and XML checks below to agree with
            ' ValidateStep and DisplaySettings, which treat index 0 as SQL and index 1 as XML.
            .DataService.DataServiceProvider = SelectDatabaseType.SelectedIndex
            If .DataService.DataServiceProvider = Database_Settings.enum_DataBaseType.ACCESS Then
            End If
            If .DataService.DataServiceProvider = Database_Settings.enum_DataBaseType.XML Then
                .DataService.StorageFolder = XMLPath.Text
            End If
            If .DataService.DataServiceProvider = Database_Settings.enum_DataBaseType.MSSQL Then
                ' SQL storage has no folder, so a fixed marker replaces whatever path was typed.
                .DataService.StorageFolder = "N/A"
            End If
            ' The session name doubles as the base table name handed to the data store.
            .DataService.BaseTableName = SessionName.Text
            .DataService.ServerName = Server.Text
            If SQLAuthentication1.Checked Then
                .DataService.SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.Windows
            Else
                .DataService.SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.SQL
            End If
            .DataService.DataBaseName = DatabaseName.Text
            .DataService.UserName = UserName.Text
            .DataService.Password = Password.Text
            ' Like the provider, the collection mode comes straight from the combo box index, and
            ' CreateDataStore later chooses tables by it.
            .DataService.DataCollectionMode = DataCollectionMode.SelectedIndex

            ' Schedule is the object Load created or LoadSession took from the stored session, and
            ' here only its Mode is set from the combo box before it is attached.
            Schedule.Mode = Schedulemode.SelectedIndex
            .Scheduling = Schedule

            .RemoveHtmlTags = RemoveHTMLTAGS.Checked
            .RemoveScripts = RemoveScripts.Checked

            .DownloadSizeLimit = Convert.ToInt64(DownloadSize.Value)

            'Add the key words
            Dim S As String
            For Each S In KeyWordMust.Lines
                ' Blank lines, such as the one after the last loaded keyword, are no keywords.
                If S <> "" Then .KeywordMust.Add(S)
            Next

            For Each S In KeywordNot.Lines
                If S <> "" Then .KeywordNot.Add(S)

            Next

            Dim SessionManager As New SessionManager
            ' In edit mode the stored last IP address and the original name are put back, so
            ' EditSession can match the existing entry, with the typed name passed separately as
            ' the new name.
            If LoadThisSession <> "" Then
                c_Session.LastIPAddress = LastIP
                c_Session.Name = OriginalName
                SessionManager.EditSession(c_Session, SessionName.Text)
                ' The queue folder is renamed only when the name held by c_Session differs from
                ' the typed name. Under Option Compare Text a change of letter case alone, such as
                ' "Crawl" to "crawl", counts as equal and leaves the folder as it is.
                ' Directory.Move throws an IOException if the target folder already exists.
                If c_Session.Name <> SessionName.Text Then
                    System.IO.Directory.Move(Application.StartupPath & "\Queues\" & c_Session.Name, Application.StartupPath & "\Queues\" & SessionName.Text)
                End If
            Else
                'Add the new sesstion to the session manager - This saves to Sessions.xml
                SessionManager.AddSession(c_Session)

                'Create a working directory for this session
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\Queues\" & c_Session.Name)

                'Create the Master Queue database
                CreateDataStore(c_Session)

                'Create a queue service for this session and start it working with our seed urls
                Dim Q As New QueueService
                ' The working directory is set before CreateMasterQueue and Add, and it uses the
                ' same session name as the folder created above.
                Q.WorkingDirectory = c_Session.Name
                Q.CreateMasterQueue()
                ' In IP discovery mode SiteList is empty, so the master queue starts with no seed
                ' URLs.
                Q.Add(c_Session.SiteList)

            End If

        End With

    End Function

    ''' <summary>
    ''' Creates the storage tables a new session needs, and only for the MSSQL provider; other
    ''' providers get nothing here. DS receives the session's data service settings, and InitSQL
    ''' runs before any table is created. The collection mode picks the tables:
    ''' Light_Text_Images_Email_Addresses creates the light search table, the image table and the
    ''' email table, while Email_Addresses_Only creates the email table alone.
    ''' </summary>
    Private Function CreateDataStore(ByVal Session As CrawlerSession)
        Select Case Session.DataService.DataServiceProvider
            Case Database_Settings.enum_DataBaseType.MSSQL
                DS.DatabaseSettings = Session.DataService
                DS.InitSQL()
                ' A collection mode not listed below creates no table.
                Select Case Session.DataService.DataCollectionMode
                    Case Database_Settings.enum_DataCollectionMode.Email_Addresses_Only
                        DS.CreateEmailTable()
                    Case Database_Settings.enum_DataCollectionMode.Full_Text_Images
                        DS.CreateSearchTable()
                        DS.CreateImageTable()
                    Case Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses
                        DS.CreateSearchTable()
                        DS.CreateImageTable()
                        DS.CreateEmailTable()
                    Case Database_Settings.enum_DataCollectionMode.Full_Text_Only
                        DS.CreateSearchTable()
                    Case Database_Settings.enum_DataCollectionMode.Images_Only
                        DS.CreateImageTable()

                    Case Database_Settings.enum_DataCollectionMode.Light_Text_Images
                        DS.CreateSearchTableLight()
                        DS.CreateImageTable()
                    Case Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses
                        DS.CreateSearchTableLight()
                        DS.CreateImageTable()
                        DS.CreateEmailTable()
                    Case Database_Settings.enum_DataCollectionMode.Light_Text_Only
                        DS.CreateSearchTableLight()
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Fills the wizard's controls from the stored session named s_SessionName, the reverse of
    ''' CreateSession. Load calls it after setting the default combo indices, so the values set here
    ''' replace those defaults. Any exception is logged and stops the loading, leaving the controls
    ''' filled so far with stored values and the rest at their defaults.
    ''' </summary>
    Public Function LoadSession(ByVal s_SessionName As String)
        Try

            'Loads the session information from Sessions.xml.
            Dim lngCtr As Long
            ' Four slots, indices 0 to 3, one for each dotted part of an address.
            Dim s_IP(3) As String


            Dim c_Session As CrawlerSession = Sess_Mgr.GetSession(s_SessionName)


            With c_Session
                SessionName.Text = c_Session.Name
                CollectHomePageOnly.Checked = c_Session.HomePageOnly
                ' When this changes the index, SelectedIndexChanged runs and shows the options
                ' panel for the stored mode.
                SelectedCrawlerMode.SelectedIndex = c_Session.CrawlerMode
                WorkerCount.Value = c_Session.Workers
                ' LastIP is kept so that CreateSession can write it back when the edited session
                ' is saved.
                LastIP = c_Session.LastIPAddress

                ' SplitIP splits the address into s_IP. When it fails, the four IP boxes keep
                ' their current text.
                Dim b_result As Boolean = SplitIP(c_Session.StartIP, s_IP)
                If Not b_result Then
                Else
                    sIP1.Text = s_IP(0)
                    sIP2.Text = s_IP(1)
                    sIP3.Text = s_IP(2)
                    sIP4.Text = s_IP(3)
                End If
                b_result = SplitIP(c_Session.EndIP, s_IP)
                If Not b_result Then
                Else
                    eIP1.Text = s_IP(0)
                    eIP2.Text = s_IP(1)
                    eIP3.Text = s_IP(2)
                    eIP4.Text = s_IP(3)
                End If

                If c_Session.CrawlerMode = CrawlerSession.enum_CrawlerMode.Freewill Then
                    If c_Session.FreewillMode = CrawlerSession.enum_FreewillMode.IpDiscovery Then
                        RadioButton3.Checked = True
                        RadioButton4.Checked = False
                    Else
                        RadioButton3.Checked = False
                        RadioButton4.Checked = True
                        ' The site list is read at index 1 here and from 1 to Count in the loops
                        ' below, so its first entry sits at 1. In URL entry mode that entry is the
                        ' URL that CreateSession added.
                        UrlEntryPoint.Text = c_Session.SiteList(1)
                    End If
                End If

                If c_Session.CrawlerMode = CrawlerSession.enum_CrawlerMode.SiteRestricted Then
                    For lngCtr = 1 To c_Session.SiteList.Count
                        SiteResSiteList.Items.Add(c_Session.SiteList(lngCtr))
                    Next
                End If

                If c_Session.CrawlerMode = CrawlerSession.enum_CrawlerMode.PageRestricted Then
                    For lngCtr = 1 To c_Session.SiteList.Count
                        SpecPagePageList.Items.Add(c_Session.SiteList(lngCtr))
                    Next
                End If

                ' The provider value becomes the combo box index, the inverse of CreateSession, so
                ' the same item-order rule applies.
                SelectDatabaseType.SelectedIndex = c_Session.DataService.DataServiceProvider
                If c_Session.DataService.DataServiceProvider = Database_Settings.enum_DataBaseType.ACCESS Then
                End If
                If c_Session.DataService.DataServiceProvider = Database_Settings.enum_DataBaseType.XML Then
                    XMLPath.Text = c_Session.DataService.StorageFolder
                End If
                Server.Text = c_Session.DataService.ServerName
                If c_Session.DataService.SQLAuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.Windows Then
                    SQLAuthentication1.Checked = True
                    SQLAuthentication2.Checked = False
                Else
                    SQLAuthentication1.Checked = False
                    SQLAuthentication2.Checked = True
                End If
                DatabaseName.Text = c_Session.DataService.DataBaseName
                UserName.Text = c_Session.DataService.UserName
                Password.Text = c_Session.DataService.Password
                DataCollectionMode.SelectedIndex = c_Session.DataService.DataCollectionMode

                ' The stored schedule object replaces the one Load created, so CreateSession later
                ' attaches this same object.
                Schedule = c_Session.Scheduling
                Schedulemode.SelectedIndex = Schedule.Mode
                CheckBox8.Checked = Schedule.AutoRestart

                ' Days are only checked here, never unchecked, with item 0 for Sunday through item
                ' 6 for Saturday.
                If Schedule.Sunday.Enabled = True Then Weekdays.SetItemChecked(0, True)
                If Schedule.Monday.Enabled = True Then Weekdays.SetItemChecked(1, True)
                If Schedule.Tuesday.Enabled = True Then Weekdays.SetItemChecked(2, True)
                If Schedule.Wednesday.Enabled = True Then Weekdays.SetItemChecked(3, True)
                If Schedule.Thursday.Enabled = True Then Weekdays.SetItemChecked(4, True)
                If Schedule.Friday.Enabled = True Then Weekdays.SetItemChecked(5, True)
                If Schedule.Saturday.Enabled = True Then Weekdays.SetItemChecked(6, True)

                RemoveHTMLTAGS.Checked = c_Session.RemoveHtmlTags
                RemoveScripts.Checked = c_Session.RemoveScripts

                DownloadSize.Value = c_Session.DownloadSizeLimit
                ' Each keyword is followed by a line break, so keywords a and b give the text a, b
                ' and an empty final line, which CreateSession skips.
                For lngCtr = 1 To c_Session.KeywordMust.Count
                    KeyWordMust.Text += c_Session.KeywordMust(lngCtr) & vbCrLf
                Next

                For lngCtr = 1 To c_Session.KeywordNot.Count
                    KeywordNot.Text += c_Session.KeywordNot(lngCtr) & vbCrLf
                Next
            End With

        Catch ex As Exception
            ELog.AddError(ex, "AMD - LOADSESSION")
        End Try
    End Function

    ''' <summary>
    ''' Checks the page the user is leaving and returns False after one message for the first
    ''' problem found, which keeps NextButton_Click on the same page. Database, Scheduling,
    ''' Filtering and Finished have no case here and always pass.
    ''' </summary>
    Private Function ValidateStep(ByVal i_Step As InfoPages) As Boolean
        'Validates the information collected on each page

        Select Case i_Step
            Case InfoPages.Intro
                'Make sure a name has been specified for the new session
                If SessionName.Text = "" Then
                    MsgBox("You must name the session before you can continue.", MsgBoxStyle.Exclamation, "Name Session")
                    Return False
                Else
                    Dim exists As Boolean
                    ' A new session may not reuse any stored name. When editing, the check runs
                    ' only if the name differs from OriginalName, so keeping the name is allowed,
                    ' and under Option Compare Text a change of case alone also skips the check.
                    If LoadThisSession = "" Then
                        exists = Sess_Mgr.SessionExists(SessionName.Text)
                        If exists Then
                            MsgBox("There is already a session named " & SessionName.Text & ". Please use another name.", MsgBoxStyle.Exclamation, "Name In Use")
                            Return False
                        End If
                    Else
                        If SessionName.Text <> OriginalName Then
                            exists = Sess_Mgr.SessionExists(SessionName.Text)
                            If exists Then
                                MsgBox("There is already a session named " & SessionName.Text & ". Please use another name.", MsgBoxStyle.Exclamation, "Name In Use")
                                Return False
                            End If
                        End If
                    End If
                End If

            Case InfoPages.General
                Select Case SelectedCrawlerMode.SelectedIndex
                    Case 0
                        'Make sure an entry URL has been specified
                        If RadioButton4.Checked Then
                            If UrlEntryPoint.Text = "" Then
                                MsgBox("You must specify the URL Entry Point before you can continue.", MsgBoxStyle.Exclamation, "Specify URL Entry Point")
                                Return False
                            End If
                        End If

                    Case 1
                        'Make sure at least 1 site has been added to the list in site restricted mode
                        If SiteResSiteList.Items.Count = 0 Then
                            MsgBox("You must have at least 1 web site specified in the Web Site(s) to Explore List.", MsgBoxStyle.Exclamation, "Add More Sites")
                            Return False
                        End If
                    Case 2
                        'Make sure at least 1 page has been added to the list in specific page mode
                        If SpecPagePageList.Items.Count = 0 Then
                            MsgBox("You must have at least 1 web site specified in the Web Pages(s) to Explore List.", MsgBoxStyle.Exclamation, "Add More Pages")
                            Return False
                        End If
                End Select

            Case InfoPages.Server
                'Make sure the data service settings have been specified
                Select Case SelectDatabaseType.SelectedIndex

                    Case 0 'SQLServer

                        ' A user name and password are required only for SQL authentication, and
                        ' Windows authentication skips both.
                        If SQLAuthentication2.Checked Then
                            If UserName.Text = "" Then
                                MsgBox("You must specify a valid SQL user name before you can continue.", MsgBoxStyle.Exclamation, "Specify URL Entry Point")
                                Return False
                            End If
                            If Password.Text = "" Then
                                MsgBox("You must specify a valid SQL password before you can continue.", MsgBoxStyle.Exclamation, "Specify URL Entry Point")
                                Return False
                            End If
                        End If
                        If Server.Text = "" Then
                            MsgBox("You must specify a valid SQL Server before you can continue.", MsgBoxStyle.Exclamation, "Specify URL Entry Point")
                            Return False
                        End If
                        If DatabaseName.Text = "" Then
                            MsgBox("You must specify a valid SQL Database before you can continue.", MsgBoxStyle.Exclamation, "Specify URL Entry Point")
                            Return False
                        End If

                    Case 1 'XML
                        If XMLPath.Text = "" Then
                            MsgBox("You must specify a valid data sheet storage folder before you can continue.", MsgBoxStyle.Exclamation, "Specify URL Entry Point")
                            Return False
                        End If
                End Select
        End Select

        Return True


    End Function

    ''' <summary>
    ''' Shows one wizard page. It first greys every step label and hides every panel, then shows the
    ''' page's panel, turns its label white and sets the caption. The Previous button is disabled
    ''' only on the intro page, and the Next button reads Finish only on the finished page.
    ''' </summary>
    Private Function DisplayInfoPage(ByVal wPage As InfoPages)
        PrevButton.Enabled = True
        NextButton.Text = "Next"

        l_0.ForeColor = Color.Gray
        l_1.ForeColor = Color.Gray
        l_2.ForeColor = Color.Gray
        l_3.ForeColor = Color.Gray
        l_4.ForeColor = Color.Gray
        l_5.ForeColor = Color.Gray
        l_6.ForeColor = Color.Gray

        p_GeneralSettings.Visible = False
        p_DatabaseSettings.Visible = False
        p_ServerSettings.Visible = False
        p_Schedule.Visible = False
        p_filtering.Visible = False
        p_Welcome.Visible = False
        p_Finished.Visible = False

        'Selects the appropriate page to display to the user
        Select Case wPage
            Case InfoPages.Intro
                PrevButton.Enabled = False
                p_Welcome.Visible = True
                l_0.ForeColor = Color.White
                PageCaption.Text = "This wizard will help you create a new web crawler session.  First, name the " & _
                                    "session and then click the ""Next"" button when you are ready to continue."
            Case InfoPages.General
                p_GeneralSettings.Visible = True
                l_1.ForeColor = Color.White
                PageCaption.Text = "Select the mode you wish the web crawler to operate in and then click the ""Next""" & _
                                    " button when you are ready to continue."
            Case InfoPages.Database
                p_DatabaseSettings.Visible = True
                l_3.ForeColor = Color.White
                PageCaption.Text = "Select the data collection mode you wish the web crawler to operate in and then " & _
                "click the ""Next"" button when you are ready to continue."
            Case InfoPages.Server
                p_ServerSettings.Visible = True
                l_2.ForeColor = Color.White
                PageCaption.Text = "Select the data service you want the web crawler to store data with and then click the ""Next"" button when you are ready to continue."
            Case InfoPages.Scheduling
                p_Schedule.Visible = True
                l_4.ForeColor = Color.White
                PageCaption.Text = "Select the scheduling mode you wish the web crawler to operate in and then click the ""Next"" button when you are ready to continue."
            Case InfoPages.Filtering
                p_filtering.Visible = True
                l_5.ForeColor = Color.White
                PageCaption.Text = "Select the data collection mode you wish the web crawler to operate in and then " & _
                "click the ""Next"" button when you are ready to continue."
            Case InfoPages.Finished
                ' Assigning a string to Rtf throws an ArgumentException if it is not valid RTF.
                ' The error is logged, execution breaks here when a debugger is attached, and the
                ' page still shows with the box's previous content.
                Try
                    FinSettings.Rtf = DisplaySettings()
                Catch ex As Exception
                    ELog.AddError(ex, "None Provided")
                    If Debugger.IsAttached Then Stop
                End Try
                l_6.ForeColor = Color.WhiteSmoke
                PageCaption.Text = "Finished Collecting Information. Click the ""Finish"" button to continue."
                p_Finished.Visible = True
                NextButton.Text = "Finish"
        End Select

    End Function

#End Region


    ''' <summary>
    ''' Runs on every close, after Finish or when the user cancels, and brings back the main menu
    ''' and main panel of Form_Display.
    ''' </summary>
    Private Sub Add_Modify_Datasource_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form_Display.P_Menu.Visible = True
        Form_Display.p_main.Visible = True

    End Sub

    ''' <summary>
    ''' Default indices are set before LoadSession, so a new session starts with the first crawler
    ''' mode, collection mode, data service and schedule mode, and an edited session overwrites
    ''' them.
    ''' </summary>
    Private Sub Add_Modify_Datasource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        SelectedCrawlerMode.SelectedIndex = 0
        DataCollectionMode.SelectedIndex = 0
        SelectDatabaseType.SelectedIndex = 0
        Schedulemode.SelectedIndex = 0

        ' A fresh schedule exists for a new session, and LoadSession replaces it when editing.
        Schedule = New c_Scheduling()

        DisplayInfoPage(InfoPages.Intro)

        If LoadThisSession <> "" Then
            ' OriginalName is set before the user can rename the session, because ValidateStep and
            ' CreateSession compare against it.
            OriginalName = LoadThisSession
            LoadSession(LoadThisSession)
        End If


    End Sub


    ''' <summary>
    ''' Moves forward only after the current page validates. On the Finished page it creates the
    ''' session, refreshes the session list when an existing session was edited, and closes the
    ''' form. Otherwise pagenumber advances and the next page is shown, so page order follows the
    ''' numeric order of InfoPages.
    ''' </summary>
    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click

        Dim bResult As Boolean = ValidateStep(pagenumber)
        If bResult Then
            ' After the session is saved the form closes, and pagenumber stays at Finished, so
            ' the increment below is skipped.
            If pagenumber = InfoPages.Finished Then
                CreateSession()
                If LoadThisSession <> "" Then
                    Form_SessionList.PopSessionList()
                End If
                Me.Close()
            End If
            If pagenumber < InfoPages.Finished Then
                pagenumber += 1
                DisplayInfoPage(pagenumber)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Going back skips validation, and pagenumber never goes below 0.
    ''' </summary>
    Private Sub PrevButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevButton.Click
        If pagenumber > 0 Then
            pagenumber -= 1
            DisplayInfoPage(pagenumber)
        End If

    End Sub

    ''' <summary>
    ''' Hides all three option panels, then shows only the one for the chosen mode; an index outside
    ''' 0 to 2 leaves all of them hidden.
    ''' </summary>
    Private Sub SelectedCrawlerMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedCrawlerMode.SelectedIndexChanged
        FreeWillOptions.Visible = False
        SiteRestrictedCrawlOptions.Visible = False
        PageRestrictedOptions.Visible = False
        Select Case SelectedCrawlerMode.SelectedIndex
            Case 0  'Free Will
                CrawlerModeTitle.Text = "Free Will Mode"
                CrawlerModeCaption.Text = "In Free Will Mode the web crawler will explore any web site it finds."
                FreeWillOptions.Visible = True
            Case 1  'Site Restricted
                CrawlerModeTitle.Text = "Site Restricted Mode"
                CrawlerModeCaption.Text = "In Site Restricted Mode the web crawler will explore only a list of " & _
                                          "specific web sites ."
                SiteRestrictedCrawlOptions.Visible = True
            Case 2  'Page Restricted
                CrawlerModeTitle.Text = "Page Restriced Mode"
                CrawlerModeCaption.Text = "In Page Restricted Mode the web crawler will explore only a list of " & _
                                          "specific web pages."
                PageRestrictedOptions.Visible = True
        End Select

    End Sub


End Class
