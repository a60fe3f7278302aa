' Handles the events of a wizard-style form that sets up a crawler data source. It swaps the
' explanatory text for the chosen collection mode, storage type and schedule mode, keeps two URL
' lists free of exact duplicates, and enables or disables the SQL Server browse and create links
' based on the server, user name and password boxes. Helper dialogs are opened modally, and their
' results come back through shared members such as SelectedServerAddress or the folder picker's
' SelectedPath. Times for each weekday live in the shared Schedule object: selecting a day loads
' its times into the StartTime and StopTime boxes, and edits to those boxes are written back to
' whichever day is selected. Option Compare Text makes the = and <> string tests here
' case-insensitive, but it does not affect ListBox Items.Contains, which uses ordinary string
' equality.
Option Compare Text

Partial Public Class Add_Modify_Datasource
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numbers the wizard pages from Intro at 0 through Finished at 6, one value per page.
    ''' </summary>
    Private Enum InfoPages
        Intro = 0
        General = 1
        Server = 2
        Database = 3
        Scheduling = 4
        Filtering = 5
        Finished = 6
    End Enum

    ''' <summary>
    ''' Both strip options are hidden first, so that only the full-text modes (indices 3 to 5) show
    ''' them. An index outside 0 to 7, such as -1 when the selection is cleared, leaves the title
    ''' and info text as they were and both options hidden.
    ''' </summary>
    Private Sub DataCollectionMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCollectionMode.SelectedIndexChanged
        RemoveScripts.Visible = False
        RemoveHTMLTAGS.Visible = False
        Select Case DataCollectionMode.SelectedIndex
            Case 0
                DataCollectionInfo.Text = "In 'Light Text Only' Mode: Only the URL, Page Title, Page Keywords and Date will be entered in to the database."
                DataCollectionModeTitle.Text = "Light Text Only Mode"
            Case 1
                DataCollectionInfo.Text = "In 'Light Text + Images' Mode: The URL, Page Title, Page Keywords, Date and Image URLs will be entered in to the database."
                DataCollectionModeTitle.Text = "Light Text + Images Mode"
            Case 2
                DataCollectionInfo.Text = "In 'Light Text + Images + Email Addresses' Mode: The URL, Page Title, Page Keywords, Date and Image URLs will be entered in to the database."
                DataCollectionModeTitle.Text = "Light Text + Images + E-Mail Addresses Mode"
            Case 3
                DataCollectionInfo.Text = "In 'Full Text Only' mode: The URL, Page Title, Page Keywords, Page Body, and Date will be entered in to the database."
                DataCollectionModeTitle.Text = "Full Text Only Mode"
                RemoveScripts.Visible = True
                RemoveHTMLTAGS.Visible = True
            Case 4
                DataCollectionInfo.Text = "In 'Full Text + Images' Mode: The URL, Page Title, Page Keywords, Page Body, Date, and Image URLs will be entered in to the database."
                DataCollectionModeTitle.Text = "Full Text + Images Mode"
                RemoveScripts.Visible = True
                RemoveHTMLTAGS.Visible = True
            Case 5
                DataCollectionInfo.Text = "In 'Full Text + Images' Mode: The URL, Page Title, Page Keywords, Page Body, Date, Image URLs and E-Mail Addresses will be entered in to the database."
                DataCollectionModeTitle.Text = "Full Text + Images + E-Mail Addresses Mode"
                RemoveScripts.Visible = True
                RemoveHTMLTAGS.Visible = True
            Case 6
                DataCollectionInfo.Text = "In 'Images Only' mode: Only Image URLs will be entered in to the database."
                DataCollectionModeTitle.Text = "Images Only Mode"
            Case 7
                DataCollectionInfo.Text = "In 'E-Mail Addresses Only' Mode: Only E-Mail Addresses will be entered in to the database."
                DataCollectionModeTitle.Text = "E-Mail Addresses Only Mode"

        End Select
    End Sub

    ''' <summary>
    ''' Both settings groups are hidden first, and then at most one is shown: index 0 shows the SQL
    ''' group and index 1 shows the XML group. The branch for index 10 only changes the labels, and
    ''' any index with no branch leaves the labels unchanged and both groups hidden.
    ''' </summary>
    Private Sub SelectDatabaseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDatabaseType.SelectedIndexChanged
        SQL_Group.Visible = False
        xml_group.Visible = False
        Select Case SelectDatabaseType.SelectedIndex
            Case 0
                SQL_Group.Visible = True
                DataServiceTypeTitle.Text = "Microsoft SQL Server"
                DataServiceTypeCaption.Text = "Enter the address, user name, password and database for the web crawler to store data in."
            Case 10
                DataServiceTypeTitle.Text = "Microsoft Access Database"
                DataServiceTypeCaption.Text = "Enter the path of the access database the webcrawler will store data in."
            Case 1
                DataServiceTypeTitle.Text = "XML"
                DataServiceTypeCaption.Text = "Enter the path you wish the web crawler to store xml data in."
                xml_group.Visible = True
        End Select
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If SiteResSiteList.Items.Contains(SiteResAddSite.Text) = False Then
            SiteResSiteList.Items.Add(SiteResAddSite.Text)
            SiteResAddSite.Text = "http://"
        Else
            MsgBox("You already have """ & SiteResAddSite.Text & """ in the Web Site(s) to be Explored List.", MsgBoxStyle.Information, "Entry Already Exists")
        End If
    End Sub

    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        ' Removes the entry currently selected in the sites list. Duplicates are kept out when
        ' items are added, so at most one item matches.
        SiteResSiteList.Items.Remove(SiteResSiteList.SelectedItem)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        If SpecPagePageList.Items.Contains(SpecPageAddPage.Text) = False Then
            SpecPagePageList.Items.Add(SpecPageAddPage.Text)
            SpecPageAddPage.Text = "http://"
        Else
            MsgBox("You already have """ & SpecPageAddPage.Text & """ in the Page(s) to be Explored List.", MsgBoxStyle.Information, "Entry Already Exists")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two panels mutually exclusive: with this button checked, only the start/end IP
    ''' panel is usable, and otherwise only the site feed panel is.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            p_SiteFeed.Enabled = False
            p_StartENDIP.Enabled = True
        Else
            p_SiteFeed.Enabled = True
            p_StartENDIP.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' p_SiteFeed is also set by RadioButton3's handler. The two handlers agree whenever exactly
    ''' one of the two buttons is checked, for example RadioButton4 checked and RadioButton3 not
    ''' gives True from both.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            p_SiteFeed.Enabled = True
        Else
            p_SiteFeed.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The shared SelectedServerAddress is cleared before the dialog opens, so a value left over
    ''' from an earlier browse cannot be taken as the answer. After the modal dialog returns, an
    ''' empty value or "Cancel" (matched in any case because of Option Compare Text) leaves Server
    ''' unchanged, and any other value is copied in. The While loop runs at most once, because every
    ''' path through it exits. Writing Server.Text raises Server_TextChanged, which then enables the
    ''' browse and create links.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        SelectedServerAddress = ""
        Dim frm As New ComputerBrowser
        frm.ShowDialog(Form.ActiveForm)
        While (SelectedServerAddress <> "")
            If SelectedServerAddress = "Cancel" Then Exit While
            Server.Text = SelectedServerAddress
            Exit While
        End While
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A new browser is created on each click and kept in the shared Form_DBBrowser member. The
    ''' first authentication button selects Windows mode and anything else selects SQL mode. User
    ''' name and password are passed in either mode, including when the boxes are disabled for
    ''' Windows mode.
    ''' </summary>
    Private Sub SQLDatabaseBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SQLDatabaseBrowse.LinkClicked
        Form_DBBrowser = New DataBaseBrowser
        With Form_DBBrowser
            If SQLAuthentication1.Checked Then
                .AuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.Windows
            Else
                .AuthenticationMode = Database_Settings.enum_SQLAuthenticationMode.SQL
            End If

            .SQLSERVER = Server.Text
            .USERNAME = UserName.Text
            .Password = Password.Text

            .ShowDialog(Me)
        End With
    End Sub

    ''' <summary>
    ''' Only the server and the credentials are handed over. No authentication mode is set here,
    ''' unlike the database browser.
    ''' </summary>
    Private Sub SQLCreateDatabase_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SQLCreateDatabase.LinkClicked
        Form_CreateDatabase = New CreateNewDatabase
        With Form_CreateDatabase
            .SQLServer = Server.Text
            .Password = Password.Text
            .User = UserName.Text
            .ShowDialog(Me)
        End With
    End Sub

    ''' <summary>
    ''' The same list dialog class serves both URL lists. The only difference is the key string set
    ''' in ListBoxToPop before it is shown: "SiteRes" here and "SpecPage" for the pages list.
    ''' </summary>
    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Form_SiteList = New SiteList_Template
        Form_SiteList.ListBoxToPop = "SiteRes"
        Form_SiteList.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Removes the selected entry from the pages list, the counterpart of the remove handler for
    ''' the sites list.
    ''' </summary>
    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        SpecPagePageList.Items.Remove(SpecPagePageList.SelectedItem)
    End Sub

    Private Sub LinkLabel14_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel14.LinkClicked
        Form_SiteList = New SiteList_Template
        Form_SiteList.ListBoxToPop = "SpecPage"
        Form_SiteList.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Index 0 locks the weekly panel and index 1 unlocks it. Any other index changes nothing.
    ''' </summary>
    Private Sub Schedulemode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Schedulemode.SelectedIndexChanged
        Select Case Schedulemode.SelectedIndex
            Case 0
                p_WeeklySchedule.Enabled = False
                SchedulingModeTitle.Text = "Run Continuously"
                SchedulingModeCaption.Text = "The web crawler will run continuously."
            Case 1
                p_WeeklySchedule.Enabled = True
                SchedulingModeTitle.Text = "Weekly Schedule"
                SchedulingModeCaption.Text = "The web crawler will run on a week schedule and will start and stop at specified times."
        End Select
    End Sub

    ''' <summary>
    ''' With Windows authentication, the browse link needs only a server name. With SQL
    ''' authentication, it needs all three boxes filled: server "db1", user "u" and an empty
    ''' password leave it disabled. The create link is not touched here.
    ''' </summary>
    Private Sub SQLAuthentication1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SQLAuthentication1.CheckedChanged
        If SQLAuthentication1.Checked Then
            UserName.Enabled = False
            Password.Enabled = False
            If Server.Text <> "" Then
                SQLDatabaseBrowse.Enabled = True
            Else
                SQLDatabaseBrowse.Enabled = False
            End If
        Else
            UserName.Enabled = True
            Password.Enabled = True
            If UserName.Text <> "" And Password.Text <> "" And Server.Text <> "" Then
                SQLDatabaseBrowse.Enabled = True
            Else
                SQLDatabaseBrowse.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' In its credentials branch, this handler tests only the user name and password (not the
    ''' server) and sets the create link as well as the browse link. When both buttons change at
    ''' once, each handler runs, and the state from the one that runs later stands.
    ''' </summary>
    Private Sub SQLAuthentication2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SQLAuthentication2.CheckedChanged
        If SQLAuthentication1.Checked Then
            UserName.Enabled = False
            Password.Enabled = False
            If Server.Text <> "" Then
                SQLDatabaseBrowse.Enabled = True
            Else
                SQLDatabaseBrowse.Enabled = False
            End If
        Else
            UserName.Enabled = True
            Password.Enabled = True
            If UserName.Text <> "" And Password.Text <> "" Then
                SQLDatabaseBrowse.Enabled = True
                SQLCreateDatabase.Enabled = True
            Else
                SQLDatabaseBrowse.Enabled = False
                SQLCreateDatabase.Enabled = False
            End If
        End If
    End Sub

    Private Sub PageCaption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageCaption.Click

    End Sub

    ''' <summary>
    ''' Decides both links from the server box alone, whatever the authentication mode or
    ''' credentials. It overrides any state set earlier by the authentication handlers.
    ''' </summary>
    Private Sub Server_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Server.TextChanged
        If Server.Text <> "" Then
            SQLDatabaseBrowse.Enabled = True
            SQLCreateDatabase.Enabled = True
        Else
            SQLDatabaseBrowse.Enabled = False
            SQLCreateDatabase.Enabled = False
        End If
    End Sub

    Private Sub Password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Password.TextChanged
        ' Decides both links from the user name and password alone, ignoring the server and the
        ' mode. With Windows authentication and server "db1", clearing the password still disables
        ' both links.
        If UserName.Text <> "" And Password.Text <> "" Then
            SQLDatabaseBrowse.Enabled = True
            SQLCreateDatabase.Enabled = True
        Else
            SQLDatabaseBrowse.Enabled = False
            SQLCreateDatabase.Enabled = False
        End If
    End Sub

    Private Sub p_filtering_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_filtering.Paint

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click

    End Sub

    ''' <summary>
    ''' Indices 0 to 6 map Sunday to Saturday. Assigning the text boxes can raise their TextChanged
    ''' handlers, which write the same value back into the same day, because SelectedIndex already
    ''' names it. This round trip leaves the schedule unchanged.
    ''' </summary>
    Private Sub Weekdays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Weekdays.SelectedIndexChanged
        Select Case Weekdays.SelectedIndex
            Case 0
                StartTime.Text = Schedule.Sunday.StartTime
                StopTime.Text = Schedule.Sunday.StopTime
            Case 1
                StartTime.Text = Schedule.Monday.StartTime
                StopTime.Text = Schedule.Monday.StopTime
            Case 2
                StartTime.Text = Schedule.Tuesday.StartTime
                StopTime.Text = Schedule.Tuesday.StopTime
            Case 3
                StartTime.Text = Schedule.Wednesday.StartTime
                StopTime.Text = Schedule.Wednesday.StopTime
            Case 4
                StartTime.Text = Schedule.Thursday.StartTime
                StopTime.Text = Schedule.Thursday.StopTime
            Case 5
                StartTime.Text = Schedule.Friday.StartTime
                StopTime.Text = Schedule.Friday.StopTime
            Case 6
                StartTime.Text = Schedule.Saturday.StartTime
                StopTime.Text = Schedule.Saturday.StopTime
        End Select
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the list updates its check state, so e.NewValue, not the list's
    ''' current state, is the value to record. It uses e.Index, so ticking a day's box updates that
    ''' day even when a different day is selected. NewValue is a CheckState (Unchecked 0, Checked
    ''' 1), stored through VB's implicit conversion to the Enabled member's type.
    ''' </summary>
    Private Sub Weekdays_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles Weekdays.ItemCheck
        Select Case e.Index
            Case 0
                Schedule.Sunday.Enabled = e.NewValue
            Case 1
                Schedule.Monday.Enabled = e.NewValue
            Case 2
                Schedule.Tuesday.Enabled = e.NewValue
            Case 3
                Schedule.Wednesday.Enabled = e.NewValue
            Case 4
                Schedule.Thursday.Enabled = e.NewValue
            Case 5
                Schedule.Friday.Enabled = e.NewValue
            Case 6
                Schedule.Saturday.Enabled = e.NewValue
        End Select
    End Sub

    ''' <summary>
    ''' Each change to the text is saved at once to the selected day. With no day selected (index
    ''' -1), the edit is stored nowhere and is replaced the next time a day is selected.
    ''' </summary>
    Private Sub StartTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTime.TextChanged
        Select Case Weekdays.SelectedIndex
            Case 0
                Schedule.Sunday.StartTime = StartTime.Text
            Case 1
                Schedule.Monday.StartTime = StartTime.Text
            Case 2
                Schedule.Tuesday.StartTime = StartTime.Text
            Case 3
                Schedule.Wednesday.StartTime = StartTime.Text
            Case 4
                Schedule.Thursday.StartTime = StartTime.Text
            Case 5
                Schedule.Friday.StartTime = StartTime.Text
            Case 6
                Schedule.Saturday.StartTime = StartTime.Text
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors StartTime_TextChanged for the stop time, with the same index-to-day mapping and the
    ''' same behaviour when no day is selected.
    ''' </summary>
    Private Sub StopTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopTime.TextChanged
        Select Case Weekdays.SelectedIndex
            Case 0
                Schedule.Sunday.StopTime = StopTime.Text
            Case 1
                Schedule.Monday.StopTime = StopTime.Text
            Case 2
                Schedule.Tuesday.StopTime = StopTime.Text
            Case 3
                Schedule.Wednesday.StopTime = StopTime.Text
            Case 4
                Schedule.Thursday.StopTime = StopTime.Text
            Case 5
                Schedule.Friday.StopTime = StopTime.Text
            Case 6
                Schedule.Saturday.StopTime = StopTime.Text
        End Select
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' AutoRestart follows the checkbox on every change, so Schedule always holds the current
        ' tick state.
        Schedule.AutoRestart = CheckBox8.Checked
    End Sub

    Private Sub p_DatabaseSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_DatabaseSettings.Paint

    End Sub

    Private Sub p_Schedule_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_Schedule.Paint

    End Sub

    Private Sub p_Finished_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_Finished.Paint

    End Sub

    Private Sub p_GeneralSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_GeneralSettings.Paint

    End Sub

    Private Sub LinkLabel15_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The dialog result is discarded. Any folder picked remains in FolderBrowser.SelectedPath,
        ' the same component LinkLabel9 reuses.
        FolderBrowser.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only a folder picked with OK replaces XMLPath; a cancel keeps what was typed.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        If FolderBrowser.ShowDialog() = DialogResult.OK Then XMLPath.Text = FolderBrowser.SelectedPath
    End Sub

    Private Sub CollectHomePageOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If this form was shown with ShowDialog, closing it this way makes ShowDialog return
        ' Cancel unless a DialogResult was already set.
        Me.Close()
    End Sub

    Private Sub p_ServerSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_ServerSettings.Paint

    End Sub

    Private Sub Label26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click

    End Sub

    Private Sub WorkerCount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkerCount.ValueChanged

    End Sub

    Private Sub RemoveHTMLTAGS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveHTMLTAGS.CheckedChanged

    End Sub

    Private Sub RemoveScripts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveScripts.CheckedChanged

    End Sub

    Private Sub CollectHomePageOnly_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollectHomePageOnly.CheckedChanged

    End Sub

    Private Sub DataCollectionInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCollectionInfo.Click

    End Sub

    Private Sub DataCollectionModeTitle_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCollectionModeTitle.Enter

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Add_Modify_Datasource_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
End Class
