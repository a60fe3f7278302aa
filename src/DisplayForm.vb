' Main window of a web crawler front end: a list of running crawl sessions refreshed by timers, a
' search panel over one stored session's collected data, and an idle overlay. Three timers started
' on load drive the display: Timer1 writes the rate label, Timer2 lets GStats refill ListView1,
' and Timer3 runs the session manager's automatic step and refreshes the record count. Session and
' worker controls go through the shared OpenInstances and GStats objects, keyed by the session
' name in the first column of the selected row. Searching needs a DBlist pick first, which builds
' ds1 and the SearchWhat choices that Button1 then uses. ShowAppSaver is an idle counter that the
' one-second ASTIMER raises and mouse moves or typing reset. Option Compare Text makes every
' string = here case-insensitive, as in the SearchWhat and session-name checks.
Option Compare Text
Imports System
Imports System.Web
Imports System.IO
Public Class DisplayForm
    Inherits System.Windows.Forms.Form
    Dim ERLOG As ErrorLOG
    Dim SelectedDetails As String
    ''' <summary>
    ''' Name from the last selected row of ListView1, read by the SessionDetails timer; it keeps its
    ''' value when the selection is cleared.
    ''' </summary>
    Dim SelectedSession As String
    Dim SelectedWorkerNum As Integer

    Dim BackgroundForm As Background = New Background
    Dim ds1 As DataService
    ''' <summary>
    ''' Idle counter in seconds: ASTIMER adds one per tick, and mouse moves or typing over the main
    ''' panels set it back to 0; the overlay appears when it reaches 15.
    ''' </summary>
    Dim ShowAppSaver As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Offset changed in steps of 2 by the two LinkLabel handlers below.
    ''' </summary>
    Private x As Integer = 0
    Public TotalPageCount As Long

    ''' <summary>
    ''' Field used by Timer3 for the record count; the Load handler declares a local of the same
    ''' name instead of using this one.
    ''' </summary>
    Private MyDs As New DataService

#Region " Menu and Session Functions "
    ''' <summary>
    ''' Clears DBlist before refilling it from the session manager's list in that list's order, so
    ''' repeated calls, as from Button4, leave no duplicates.
    ''' </summary>
    Private Function PopSessionList()
        Dim TempList As Collection
        Dim TempListitem As String
        Dim SessionMgr As New SessionManager
        TempList = SessionMgr.GetSessionList
        DBlist.Items.Clear()
        For Each TempListitem In TempList
            DBlist.Items.Add(TempListitem)
        Next TempListitem

    End Function


    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Moves forward only while more than 2 items exist; the backward link below needs at least
        ' 4.
        If ListView1.Items.Count > 2 Then
            x = x + 2
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If ListView1.Items.Count >= 4 Then
            x = x - 2
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ListView1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim PopupLoc As Point
        If ListView1.SelectedItems.Count > 0 Then
            PopupLoc.X = e.X
            PopupLoc.Y = e.Y

            If e.Button = MouseButtons.Right Then
            End If
        End If
    End Sub

    Private Sub Popup_ViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Popup_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

    End Sub


    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Needs a selected row, since Item(0) throws when nothing is selected; the details text is
        ' cleared because it described the ended session.
        GStats.EndSession(ListView1.SelectedItems.Item(0).Text)
        Details.Text = ""
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form_Display.StartCrawler(ListView1.SelectedItems.Item(0).Text, 1)
    End Sub


    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) 'Do not call from here, use timers instead... not worth hangups for Feedback
        OpenInstances.SStop(ListView1.SelectedItems.Item(0).Text, False)
    End Sub

    ''' <summary>
    ''' Starts Workers instances of the session one after another through OpenInstances; with
    ''' Workers of 0 or less the loop body never runs.
    ''' </summary>
    Public Function StartCrawler(ByVal SessionName As String, Optional ByVal Workers As Int16 = 1) As Long
        Dim z As Int16
        'Start the Web Crawler
        For z = 1 To Workers
            OpenInstances.Start(SessionName)
        Next
    End Function

#End Region

#Region " Form Timers "
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The rate from GStats is turned into text, padded with two leading spaces and given the
        ' I.P.M. suffix.
        PPM.Text = "  " & CStr(GStats.CalculateStatistics) & " I.P.M."
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' ListView1 is handed over whole, so GStats decides how its rows are filled.
        GStats.UpdateStats(ListView1)
    End Sub

#End Region

    Private Sub DisplayForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ColHead As ColumnHeader
        ColHead = New ColumnHeader
        ' Widths are fractions of the list width: 0.4, 0.1, 0.2, 0.1, 0.1 and three of 0.05, which
        ' add to 1.05, so for an 800-pixel list the columns take 320, 80, 160, 80, 80, 40, 40 and
        ' 40, 840 in all.
        ColHead.Width = ListView1.Width * 0.4
        ColHead.Text = "Session Name"
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "Workers"
        ColHead.Width = ListView1.Width * 0.1
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "URLs Explored"
        ColHead.Width = ListView1.Width * 0.2
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "Pages Collected"
        ColHead.Width = ListView1.Width * 0.1
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "Pages Skipped"
        ColHead.Width = ListView1.Width * 0.1
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "Images Found"
        ColHead.Width = ListView1.Width * 0.05
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "E-Mail Addresses Found"
        ColHead.Width = ListView1.Width * 0.05
        ListView1.Columns.Add(ColHead)
        ColHead = New ColumnHeader
        ColHead.Text = "Discarded Pages"
        ColHead.Width = ListView1.Width * 0.05
        ListView1.Columns.Add(ColHead)
        'Called on Start of Timer1
        Timer1.Start()
        ' All three refresh timers run from here on, before the record count below is fetched.
        Timer2.Start()
        Timer3.Start()
        Me.Cursor = Cursors.WaitCursor
        ' This local shadows the MyDs field, serves only the first count and is then released;
        ' later counts in Timer3 use the field.
        Dim MyDs As New DataService
        RecordCount.Text = MyDs.GlobalRecordCount
        MyDs = Nothing

        Me.Cursor = Cursors.Default
        ' ds1 is replaced again, with the session's settings, each time a session is picked in
        ' DBlist.
        ds1 = New DataService
        ' MsgBox blocks this handler until dismissed, so DBlist is filled and ASTIMER started only
        ' afterwards, while the three timers started above already tick.
        MsgBox("This is the evaluation version of Web Crawler 1.0, You have " & EvalDaysleft & " days left before the evaluation period expires")
        PopSessionList()
        ' One tick per second, so ShowAppSaver counts idle seconds.
        ASTIMER.Interval = 1000
        ASTIMER.Start()
    End Sub


    Private Sub DisplayForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim result As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Are you sure you want to exit?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Close Program?")
        ' Options are stored before the answer is checked, so they are saved even when the user
        ' cancels the exit.
        COptions.StoreOptions()
        If result = MsgBoxResult.Yes Then
            'Go Through Currently Active Sessions and Send End Command
            While 1 = 1
                Dim z As String
                For Each z In GStats.SessionPageCount.Keys
                    GStats.EndSession(z)
                    Continue While
                Next
                Exit While
            End While
            End
        Else
            ' Cancelling leaves the window open with all timers and sessions still running.
            e.Cancel = True
        End If
    End Sub


    Private Sub DisplayForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    Private Sub DisplayForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Any failure is logged and swallowed so the timer keeps ticking; if AutoSession throws,
        ' the record count keeps its previous text.
        Try
            Sess_Mgr.AutoSession()
            RecordCount.Text = MyDs.GlobalRecordCount
        Catch eX As Exception
            ELog.AddError(eX, "None Provided")
        End Try

    End Sub

#Region "Menu Clicks"
    Private Sub Link_CreateSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub


    Private Sub Link_Options_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Shows the search panel without refilling DBlist, unlike Button4.
        P_Search.Visible = True
    End Sub

    Private Sub Link_OpenWebCrawler_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Modal with this form as owner, so this window waits until the session list closes.
        Form_SessionList = New SessionList
        With Form_SessionList
            .ShowDialog(Me)
        End With
    End Sub


    Private Sub Link_BrowseCollected_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Non-modal: each click makes a new browse window, and Form_Browse holds only the latest
        ' one.
        Form_Browse = New BrowseDataBase
        With Form_Browse
            .Show()
        End With
    End Sub


    Private Sub Link_CreateWebCrawler_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Form_AddModifyDataSource = New Add_Modify_Datasource
        With Form_AddModifyDataSource
            .Caption.Text = "Create New Web Crawler Session"
            .Show()
            ' TopMost after Show keeps the new window above this one while both are open.
            .TopMost = True
            .BringToFront()
        End With
    End Sub

    Private Sub Link_Exit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Form_Display.Close()
    End Sub

#End Region

#Region "AppSave"
    ''' <summary>
    ''' Mouse movement over the main panel counts as activity and restarts the idle count, as the
    ''' other MouseMove and TextChanged handlers here do.
    ''' </summary>
    Private Sub p_main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_main.MouseMove
        ShowAppSaver = 0
    End Sub

    Private Sub p_main_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_main.Paint

    End Sub

    Private Sub P_Menu_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P_Menu.MouseMove
        ShowAppSaver = 0
    End Sub

    Private Sub P_Menu_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles P_Menu.Paint

    End Sub

    Private Sub p_main_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p_main.Resize

    End Sub

    Private Sub p_Stats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ShowAppSaver = 0
    End Sub

    Private Sub p_Stats_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

#End Region

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
    End Sub

    Private Sub ListView1_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
    End Sub

    Private Sub ListView1_MouseDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Dim PopupLoc As Point
                PopupLoc.X = e.X
                PopupLoc.Y = e.Y
            Case MouseButtons.Left
                ' A left click restarts the details poll at 150 ms and goes back to worker 0, the
                ' session's first worker.
                SessionDetails.Interval = 150
                SelectedWorker.Value = 0
                SessionDetails.Start()
        End Select

    End Sub

    Private Sub Popup_ViewDetails_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same details poll as a left click, but at 100 ms and without resetting the worker
        ' number.
        SessionDetails.Interval = 100
        SessionDetails.Start()
        SelectedDetails = ListView1.SelectedItems.Item(0).Text
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub DisplayForm_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Dragging the frame of a maximized window first returns it to its normal size.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Form_Options = New Options
        Form_Options.ShowDialog(Me)

    End Sub

    Private Sub LinkLabel1_LinkClicked_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        P_Search.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Perform Search Here
        Try
            ' Searching is refused while SessionInstanceCount contains the chosen session name,
            ' and a search with nothing chosen only shows a message.
            If DBlist.SelectedIndex <> -1 AndAlso SessionInstanceCount.Contains(DBlist.SelectedItem) Then
                MsgBox("The selected session is currently open. Please shut down it down then try searching again.")
            Else
                If DBlist.SelectedIndex <> -1 Then
                    ' For an MSSQL store the connection is opened before the searches and closed
                    ' after them; other providers get no open or close call here.
                    If ds1.DatabaseSettings.DataServiceProvider = Database_Settings.enum_DataBaseType.MSSQL Then
                        ds1.InitSQL()
                    End If
                    SearchResults.Items.Clear()
                    ' Each search returns a count shown with a suffix, for example 12 gives "12
                    ' Matches Found...", and fills SearchResults itself.
                    If SearchWhat.SelectedItem = "Text" Then
                        ResCount.Text = ds1.Search(TextBox1.Text, SearchResults) & " Matches Found..."
                        'search text and display
                    End If

                    If SearchWhat.SelectedItem = "Images" Then
                        ResCount.Text = ds1.SearchImg(TextBox1.Text, SearchResults) & " Matches Found..."
                        'search images and display
                    End If

                    If SearchWhat.SelectedItem = "E-Mail Addresses" Then
                        ResCount.Text = ds1.SearchEM(TextBox1.Text, SearchResults) & " Matches Found..."
                        'search e-mail addresses and display
                    End If

                    If ds1.DatabaseSettings.DataServiceProvider = Database_Settings.enum_DataBaseType.MSSQL Then
                        ds1.CloseSQL()
                    End If
                Else
                    MsgBox("A session must be selected first before you can search it.")
                End If
            End If


        Catch eX As Exception
            ' Failures are only logged; the user sees no message. A connection opened for the
            ' search is closed here too.
            ELog.AddError(eX, "None Provided")
            If ds1.DatabaseSettings.DataServiceProvider = Database_Settings.enum_DataBaseType.MSSQL Then ds1.CloseSQL()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim p As Point
        ' Moves the cursor inside the list, 35 and 30 pixels in from DBlist's corner, so it starts
        ' within the bounds MouseWatch checks; adding the form's Left and Top turns panel
        ' coordinates into screen ones.
        p.X = Me.Left + p_SessionList.Left + DBlist.Left + 35
        p.Y = Me.Top + p_SessionList.Top + DBlist.Top + 30
        Cursor.Position = p
        p_SessionList.Visible = True
        MouseWatch.Start()
    End Sub

    Private Sub MouseWatch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseWatch.Tick
        ' Hides the list and stops polling once the cursor leaves the panel's screen rectangle;
        ' for example, with the form at Left 100 and the panel at Left 20 and Width 200, X must
        ' stay between 120 and 320, and Y is lowered by 8 before both vertical tests.
        Dim p As Point
        p = Cursor.Position
        If p.X > p_SessionList.Width + p_SessionList.Left + Me.Left Then
            p_SessionList.Visible = False
            MouseWatch.Stop()
        End If

        If p.X < p_SessionList.Left + Me.Left Then
            p_SessionList.Visible = False
            MouseWatch.Stop()
        End If

        If p.Y - 8 > p_SessionList.Top + p_SessionList.Height + Me.Top Then
            p_SessionList.Visible = False
            MouseWatch.Stop()
        End If

        If p.Y - 8 < p_SessionList.Top + Me.Top Then
            p_SessionList.Visible = False
            MouseWatch.Stop()
        End If
        ' Cursor and panel positions are written to the console on every tick.
        Console.WriteLine("MX:" & p.X)
        Console.WriteLine("MY:" & p.Y)
        Console.WriteLine("LEFT:" & p_SessionList.Left)
        Console.WriteLine("TOP:" & p_SessionList.Top)
    End Sub

    Private Sub SearchResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchResults.DoubleClick
        ' Needs a selected result; the address to open is read from its second column.
        Dim li As ListViewItem = SearchResults.SelectedItems.Item(0)
        Dim TempBrowse As Busy
        Try
            If DefaultBrowser = vbNullString Then
                TempBrowse = New Busy()
                Dim FoundFile As String
                Cursor = Cursors.WaitCursor
                TempBrowse.Show()
                TempBrowse.Caption.Text = "Finding Browser. Please be patient."
                TempBrowse.Update()
                ' Scans the whole Program Files tree and takes the first match. If nothing is
                ' found, Item(0) throws and the Catch below logs it. DefaultBrowser then stays
                ' empty, and the next double-click scans again.
                FoundFile = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, _
                    Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, _
                    "iexplore.exe").Item(0)
                If FoundFile <> vbNullString Then
                    DefaultBrowser = FoundFile
                End If
                Cursor = Cursors.Default
                TempBrowse.Close()
            End If

            ' Double quotes in the address become %22 so it stays one quoted argument on the
            ' browser command line; a"b is passed as "a%22b".
            Shell(DefaultBrowser & " """ & li.SubItems(1).Text.Replace("""", "%22") & """", AppWinStyle.NormalFocus)
        Catch eX As Exception
            ' The cursor and the busy window are restored on a failure too.
            ELog.AddError(eX, "None Provided")
            Cursor = Cursors.Default
            If Not IsNothing(TempBrowse) Then TempBrowse.Close()
        End Try
    End Sub

    Private Sub SearchResults_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SearchResults.MouseMove
        ShowAppSaver = 0
    End Sub

    Private Sub SearchResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchResults.SelectedIndexChanged

    End Sub

    Private Sub P_Search_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P_Search.MouseMove
        ShowAppSaver = 0
    End Sub

    Private Sub P_Search_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles P_Search.Paint

    End Sub

    Dim SearchSession As CrawlerSession

    Private Sub DBlist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBlist.SelectedIndexChanged
        ' Each pick builds a fresh DataService holding the chosen session's settings, so Button1
        ' searches the store of the session named in DBlist.
        ds1 = New DataService
        SearchResults.Items.Clear()
        Button2.Text = DBlist.SelectedItem
        p_SessionList.Visible = False
        'we need to find options for the selected list item - find the datasource and attach the appriate options. Create ds for this.
        SearchSession = Sess_Mgr.GetSession(DBlist.SelectedItem)

        ds1.DatabaseSettings = SearchSession.DataService

        SearchWhat.Items.Clear()
        ' Offers only the kinds of data the session's collection mode gathers: Text for text
        ' modes, Images for image modes and E-Mail Addresses for address modes, with Light and
        ' Full variants giving the same choices.
        Select Case SearchSession.DataService.DataCollectionMode

            Case Database_Settings.enum_DataCollectionMode.Email_Addresses_Only
                SearchWhat.Items.Add("E-Mail Addresses")

            Case Database_Settings.enum_DataCollectionMode.Images_Only
                SearchWhat.Items.Add("Images")

            Case Database_Settings.enum_DataCollectionMode.Light_Text_Images : SearchWhat.Items.Add("Text") : SearchWhat.Items.Add("Images")
            Case Database_Settings.enum_DataCollectionMode.Full_Text_Images : SearchWhat.Items.Add("Text") : SearchWhat.Items.Add("Images")
            Case Database_Settings.enum_DataCollectionMode.Light_Text_Only : SearchWhat.Items.Add("Text")
            Case Database_Settings.enum_DataCollectionMode.Full_Text_Only : SearchWhat.Items.Add("Text")

            Case Database_Settings.enum_DataCollectionMode.Light_Text_Images_Email_Addresses : SearchWhat.Items.Add("Text") : SearchWhat.Items.Add("Images") : SearchWhat.Items.Add("E-Mail Addresses")
            Case Database_Settings.enum_DataCollectionMode.Full_Text_Images_Email_Addresses : SearchWhat.Items.Add("Text") : SearchWhat.Items.Add("Images") : SearchWhat.Items.Add("E-Mail Addresses")
        End Select

        ' The first entry becomes the default, which is Text whenever text is collected.
        SearchWhat.SelectedIndex = 0

    End Sub

    Private Sub ASTIMER_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ASTIMER.Tick
        ShowAppSaver = ShowAppSaver + 1

        ' The equality test fires once per idle run, at the 15th second, while the counter keeps
        ' rising after it.
        If ShowAppSaver = 15 Then
            P_AS.Visible = True
            P_AS.BringToFront()

        End If

    End Sub

    Private Sub P_AS_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P_AS.MouseMove
        ' Moves over the overlay are ignored while the counter is 15 to 20; from 21 on, a move
        ' hides it and restarts the count.
        If ShowAppSaver > 20 Then
            'app save mode is on
            P_AS.Visible = False
            ShowAppSaver = 0
        End If
    End Sub

    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseMove
        ShowAppSaver = 0
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            SelectedSession = ListView1.SelectedItems.Item(0).Text
        End If
    End Sub

    Private Sub SessionDetails_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SessionDetails.Tick

        If ListView1.SelectedItems.Count > 0 Then
            ' Polls the status of the worker numbered by SelectedWorker within the session stored
            ' in SelectedSession, not the row under the cursor.
            Details.Text = OpenInstances.GetStatus(SelectedSession, SelectedWorker.Value)
        End If

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same search as Button1, with the KeyEventArgs passed on as its
            ' EventArgs.
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim TempBrowse As Busy
        Try
            ' Same browser lookup as the search-result double-click, sharing the cached
            ' DefaultBrowser path, so a browser found by either one is reused by both.
            If DefaultBrowser = vbNullString Then
                Dim FoundFile As String
                TempBrowse = New Busy()
                Cursor = Cursors.WaitCursor
                TempBrowse.Show()
                TempBrowse.Caption.Text = "Finding Browser. Please be patient."
                TempBrowse.Update()
                FoundFile = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, _
                    Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, _
                    "iexplore.exe").Item(0)
                If FoundFile <> vbNullString Then
                    DefaultBrowser = FoundFile
                End If
                Cursor = Cursors.Default
                TempBrowse.Close()
            End If

            ' Opens a fixed web address with the found browser.
            Shell(DefaultBrowser & " http://www.crawlerhome.example/", AppWinStyle.NormalFocus)
        Catch eX As Exception
            ELog.AddError(eX, "None Provided")
            Cursor = Cursors.Default
            If Not IsNothing(TempBrowse) Then TempBrowse.Close()
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ShowAppSaver = 0
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Form_SessionList = New SessionList
        With Form_SessionList
            .ShowDialog(Me)
        End With
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Form_AddModifyDataSource = New Add_Modify_Datasource
        With Form_AddModifyDataSource
            .Caption.Text = "Create New Web Crawler Session"
            .Show()
            .TopMost = True
            .BringToFront()
        End With
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Search
        P_Search.Visible = True
        PopSessionList()
        P_Search.BringToFront()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Form_Display.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form_Options = New Options
        Form_Options.ShowDialog(Me)
    End Sub

#Region "p_Buttons"

    Private Sub PrevButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddWorkerButton.Click
        If ListView1.SelectedItems.Count > 0 Then
            ' Adds one worker to the selected session per click.
            OpenInstances.Start(ListView1.SelectedItems.Item(0).Text)
        End If
    End Sub

    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveWorkerButton.Click
        Dim t As Integer
        If ListView1.SelectedItems.Count > 0 Then
            ' Walks OpenSessions from 0 to CrawlerCount inclusive, comparing names
            ' case-insensitively; a matching session loses one worker per click and only while it
            ' has more than one, so its last worker stays.
            For t = 0 To OpenInstances.CrawlerCount
                If OpenInstances.OpenSessions(t).SessionName = ListView1.SelectedItems.Item(0).Text Then
                    If OpenInstances.OpenSessions(t).Workers > 1 Then
                        OpenInstances.SStop(ListView1.SelectedItems.Item(0).Text, False)
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Kill Session
        If ListView1.SelectedItems.Count > 0 Then
            ' Ends the whole session, unlike the remove-worker button above.
            GStats.EndSession(ListView1.SelectedItems.Item(0).Text)
        End If
    End Sub

#End Region

    Private Sub SelectedWorker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedWorker.ValueChanged
        If ListView1.SelectedItems.Count > 0 Then
            Dim t As Integer
            For t = 0 To OpenInstances.CrawlerCount
                If OpenInstances.OpenSessions(t).SessionName = ListView1.SelectedItems.Item(0).Text Then
                    ' Caps the selector at the session's last worker, counted from 0; for
                    ' example, with 3 workers, entering 5 gives 2. Setting Value here raises
                    ' ValueChanged again, and that pass finds the cap already met.
                    If SelectedWorker.Value >= OpenInstances.OpenSessions(t).Workers Then
                        SelectedWorker.Value = OpenInstances.OpenSessions(t).Workers - 1
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub p_MainDisplay_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_MainDisplay.Paint

    End Sub

    Private Sub Details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Details.Click

    End Sub

    Private Sub LinkLabel2_LinkClicked_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Dismisses the overlay at once, without the wait that P_AS_MouseMove applies.
        P_AS.Visible = False
        ShowAppSaver = 0
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub
End Class
