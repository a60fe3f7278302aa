Partial Class Add_Modify_Datasource
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_Modify_Datasource))
        Me.p_DatabaseSettings = New System.Windows.Forms.Panel
        Me.Label26 = New System.Windows.Forms.Label
        Me.WorkerCount = New System.Windows.Forms.NumericUpDown
        Me.DownloadSize = New System.Windows.Forms.NumericUpDown
        Me.CollectHomePageOnly = New System.Windows.Forms.CheckBox
        Me.RemoveHTMLTAGS = New System.Windows.Forms.CheckBox
        Me.RemoveScripts = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.DataCollectionModeTitle = New System.Windows.Forms.GroupBox
        Me.DataCollectionInfo = New System.Windows.Forms.Label
        Me.DataCollectionMode = New System.Windows.Forms.ComboBox
        Me.p_ServerSettings = New System.Windows.Forms.Panel
        Me.SQL_Group = New System.Windows.Forms.Panel
        Me.SQLAuthentication2 = New System.Windows.Forms.RadioButton
        Me.SQLAuthentication1 = New System.Windows.Forms.RadioButton
        Me.SQLCreateDatabase = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Server = New System.Windows.Forms.TextBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.UserName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Password = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DatabaseName = New System.Windows.Forms.TextBox
        Me.SQLDatabaseBrowse = New System.Windows.Forms.LinkLabel
        Me.DataServiceTypeTitle = New System.Windows.Forms.GroupBox
        Me.DataServiceTypeCaption = New System.Windows.Forms.Label
        Me.SelectDatabaseType = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.xml_group = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.XMLPath = New System.Windows.Forms.TextBox
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.p_GeneralSettings = New System.Windows.Forms.Panel
        Me.CrawlerModeCaption = New System.Windows.Forms.Label
        Me.CrawlerModeTitle = New System.Windows.Forms.GroupBox
        Me.SelectedCrawlerMode = New System.Windows.Forms.ComboBox
        Me.PageRestrictedOptions = New System.Windows.Forms.Panel
        Me.SpecPagePageList = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.Label32 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.SpecPageAddPage = New System.Windows.Forms.TextBox
        Me.FreeWillOptions = New System.Windows.Forms.Panel
        Me.p_StartENDIP = New System.Windows.Forms.Panel
        Me.eIP4 = New System.Windows.Forms.TextBox
        Me.eIP3 = New System.Windows.Forms.TextBox
        Me.eIP2 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.eIP1 = New System.Windows.Forms.TextBox
        Me.sIP4 = New System.Windows.Forms.TextBox
        Me.sIP3 = New System.Windows.Forms.TextBox
        Me.sIP2 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.sIP1 = New System.Windows.Forms.TextBox
        Me.p_SiteFeed = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.UrlEntryPoint = New System.Windows.Forms.TextBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.SiteRestrictedCrawlOptions = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.SiteResSiteList = New System.Windows.Forms.ListBox
        Me.SiteResAddSite = New System.Windows.Forms.TextBox
        Me.p_Schedule = New System.Windows.Forms.Panel
        Me.p_WeeklySchedule = New System.Windows.Forms.Panel
        Me.Weekdays = New System.Windows.Forms.CheckedListBox
        Me.StartTime = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.StopTime = New System.Windows.Forms.TextBox
        Me.SchedulingModeTitle = New System.Windows.Forms.GroupBox
        Me.SchedulingModeCaption = New System.Windows.Forms.Label
        Me.Schedulemode = New System.Windows.Forms.ComboBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.p_Welcome = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.SessionName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PageCaption = New System.Windows.Forms.Label
        Me.Caption = New System.Windows.Forms.Label
        Me.NextButton = New System.Windows.Forms.Button
        Me.PrevButton = New System.Windows.Forms.Button
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog
        Me.l_3 = New System.Windows.Forms.Label
        Me.l_5 = New System.Windows.Forms.Label
        Me.l_4 = New System.Windows.Forms.Label
        Me.l_2 = New System.Windows.Forms.Label
        Me.l_1 = New System.Windows.Forms.Label
        Me.l_0 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.l_6 = New System.Windows.Forms.Label
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.KeyWordMust = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.KeywordNot = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.p_filtering = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.FinSettings = New System.Windows.Forms.RichTextBox
        Me.p_Finished = New System.Windows.Forms.Panel
        Me.p_DatabaseSettings.SuspendLayout()
        CType(Me.WorkerCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownloadSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.p_ServerSettings.SuspendLayout()
        Me.SQL_Group.SuspendLayout()
        Me.xml_group.SuspendLayout()
        Me.p_GeneralSettings.SuspendLayout()
        Me.PageRestrictedOptions.SuspendLayout()
        Me.FreeWillOptions.SuspendLayout()
        Me.p_StartENDIP.SuspendLayout()
        Me.p_SiteFeed.SuspendLayout()
        Me.SiteRestrictedCrawlOptions.SuspendLayout()
        Me.p_Schedule.SuspendLayout()
        Me.p_WeeklySchedule.SuspendLayout()
        Me.p_Welcome.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.p_filtering.SuspendLayout()
        Me.p_Finished.SuspendLayout()
        Me.SuspendLayout()
        '
        'p_DatabaseSettings
        '
        Me.p_DatabaseSettings.Controls.Add(Me.Label26)
        Me.p_DatabaseSettings.Controls.Add(Me.WorkerCount)
        Me.p_DatabaseSettings.Controls.Add(Me.DownloadSize)
        Me.p_DatabaseSettings.Controls.Add(Me.CollectHomePageOnly)
        Me.p_DatabaseSettings.Controls.Add(Me.RemoveHTMLTAGS)
        Me.p_DatabaseSettings.Controls.Add(Me.RemoveScripts)
        Me.p_DatabaseSettings.Controls.Add(Me.Label11)
        Me.p_DatabaseSettings.Controls.Add(Me.Label10)
        Me.p_DatabaseSettings.Controls.Add(Me.DataCollectionModeTitle)
        Me.p_DatabaseSettings.Controls.Add(Me.DataCollectionInfo)
        Me.p_DatabaseSettings.Controls.Add(Me.DataCollectionMode)
        Me.p_DatabaseSettings.ForeColor = System.Drawing.Color.Yellow
        Me.p_DatabaseSettings.Location = New System.Drawing.Point(10, 135)
        Me.p_DatabaseSettings.Name = "p_DatabaseSettings"
        Me.p_DatabaseSettings.Size = New System.Drawing.Size(702, 328)
        Me.p_DatabaseSettings.TabIndex = 24
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(175, 240)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "Workers:"
        '
        'WorkerCount
        '
        Me.WorkerCount.Location = New System.Drawing.Point(175, 258)
        Me.WorkerCount.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.WorkerCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.WorkerCount.Name = "WorkerCount"
        Me.WorkerCount.Size = New System.Drawing.Size(121, 20)
        Me.WorkerCount.TabIndex = 56
        Me.WorkerCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.WorkerCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DownloadSize
        '
        Me.DownloadSize.Location = New System.Drawing.Point(175, 214)
        Me.DownloadSize.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.DownloadSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.DownloadSize.Name = "DownloadSize"
        Me.DownloadSize.Size = New System.Drawing.Size(121, 20)
        Me.DownloadSize.TabIndex = 59
        Me.DownloadSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DownloadSize.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'CollectHomePageOnly
        '
        Me.CollectHomePageOnly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollectHomePageOnly.ForeColor = System.Drawing.Color.Yellow
        Me.CollectHomePageOnly.Location = New System.Drawing.Point(397, 207)
        Me.CollectHomePageOnly.Name = "CollectHomePageOnly"
        Me.CollectHomePageOnly.Size = New System.Drawing.Size(156, 20)
        Me.CollectHomePageOnly.TabIndex = 58
        Me.CollectHomePageOnly.Text = "Collect Home Page Only"
        '
        'RemoveHTMLTAGS
        '
        Me.RemoveHTMLTAGS.BackColor = System.Drawing.Color.Transparent
        Me.RemoveHTMLTAGS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveHTMLTAGS.ForeColor = System.Drawing.Color.Yellow
        Me.RemoveHTMLTAGS.Location = New System.Drawing.Point(397, 251)
        Me.RemoveHTMLTAGS.Name = "RemoveHTMLTAGS"
        Me.RemoveHTMLTAGS.Size = New System.Drawing.Size(208, 20)
        Me.RemoveHTMLTAGS.TabIndex = 39
        Me.RemoveHTMLTAGS.Text = "Remove HTML TAGS From Page"
        Me.RemoveHTMLTAGS.UseVisualStyleBackColor = False
        Me.RemoveHTMLTAGS.Visible = False
        '
        'RemoveScripts
        '
        Me.RemoveScripts.BackColor = System.Drawing.Color.Transparent
        Me.RemoveScripts.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveScripts.ForeColor = System.Drawing.Color.Yellow
        Me.RemoveScripts.Location = New System.Drawing.Point(397, 229)
        Me.RemoveScripts.Name = "RemoveScripts"
        Me.RemoveScripts.Size = New System.Drawing.Size(192, 20)
        Me.RemoveScripts.TabIndex = 38
        Me.RemoveScripts.Text = "Remove Scripts From Page"
        Me.RemoveScripts.UseVisualStyleBackColor = False
        Me.RemoveScripts.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(297, 218)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 14)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "KB"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(175, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 14)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Download Size Limit:"
        '
        'DataCollectionModeTitle
        '
        Me.DataCollectionModeTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataCollectionModeTitle.ForeColor = System.Drawing.Color.Lime
        Me.DataCollectionModeTitle.Location = New System.Drawing.Point(54, 42)
        Me.DataCollectionModeTitle.Name = "DataCollectionModeTitle"
        Me.DataCollectionModeTitle.Size = New System.Drawing.Size(608, 20)
        Me.DataCollectionModeTitle.TabIndex = 37
        Me.DataCollectionModeTitle.TabStop = False
        Me.DataCollectionModeTitle.Text = "Full"
        '
        'DataCollectionInfo
        '
        Me.DataCollectionInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataCollectionInfo.ForeColor = System.Drawing.Color.White
        Me.DataCollectionInfo.Location = New System.Drawing.Point(54, 63)
        Me.DataCollectionInfo.Name = "DataCollectionInfo"
        Me.DataCollectionInfo.Size = New System.Drawing.Size(608, 106)
        Me.DataCollectionInfo.TabIndex = 0
        '
        'DataCollectionMode
        '
        Me.DataCollectionMode.BackColor = System.Drawing.Color.Black
        Me.DataCollectionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataCollectionMode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataCollectionMode.ForeColor = System.Drawing.Color.White
        Me.DataCollectionMode.Items.AddRange(New Object() {"Light Text Only", "Light Text + Images", "Light Text + Images + Email Addresses", "Full Text Only", "Full Text + Images", "Full Text + Images + Email Addresses", "Images Only", "Email Addresses Only"})
        Me.DataCollectionMode.Location = New System.Drawing.Point(16, 11)
        Me.DataCollectionMode.Name = "DataCollectionMode"
        Me.DataCollectionMode.Size = New System.Drawing.Size(325, 24)
        Me.DataCollectionMode.TabIndex = 35
        '
        'p_ServerSettings
        '
        Me.p_ServerSettings.BackColor = System.Drawing.Color.Black
        Me.p_ServerSettings.Controls.Add(Me.SQL_Group)
        Me.p_ServerSettings.Controls.Add(Me.DataServiceTypeTitle)
        Me.p_ServerSettings.Controls.Add(Me.DataServiceTypeCaption)
        Me.p_ServerSettings.Controls.Add(Me.SelectDatabaseType)
        Me.p_ServerSettings.Controls.Add(Me.Label25)
        Me.p_ServerSettings.Controls.Add(Me.xml_group)
        Me.p_ServerSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_ServerSettings.Location = New System.Drawing.Point(4, 135)
        Me.p_ServerSettings.Name = "p_ServerSettings"
        Me.p_ServerSettings.Size = New System.Drawing.Size(720, 347)
        Me.p_ServerSettings.TabIndex = 21
        '
        'SQL_Group
        '
        Me.SQL_Group.Controls.Add(Me.SQLAuthentication2)
        Me.SQL_Group.Controls.Add(Me.SQLAuthentication1)
        Me.SQL_Group.Controls.Add(Me.SQLCreateDatabase)
        Me.SQL_Group.Controls.Add(Me.Label1)
        Me.SQL_Group.Controls.Add(Me.Server)
        Me.SQL_Group.Controls.Add(Me.LinkLabel1)
        Me.SQL_Group.Controls.Add(Me.Label3)
        Me.SQL_Group.Controls.Add(Me.UserName)
        Me.SQL_Group.Controls.Add(Me.Label4)
        Me.SQL_Group.Controls.Add(Me.Password)
        Me.SQL_Group.Controls.Add(Me.Label5)
        Me.SQL_Group.Controls.Add(Me.DatabaseName)
        Me.SQL_Group.Controls.Add(Me.SQLDatabaseBrowse)
        Me.SQL_Group.ForeColor = System.Drawing.Color.Lime
        Me.SQL_Group.Location = New System.Drawing.Point(135, 142)
        Me.SQL_Group.Name = "SQL_Group"
        Me.SQL_Group.Size = New System.Drawing.Size(439, 156)
        Me.SQL_Group.TabIndex = 35
        '
        'SQLAuthentication2
        '
        Me.SQLAuthentication2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SQLAuthentication2.ForeColor = System.Drawing.Color.Yellow
        Me.SQLAuthentication2.Location = New System.Drawing.Point(172, 44)
        Me.SQLAuthentication2.Name = "SQLAuthentication2"
        Me.SQLAuthentication2.Size = New System.Drawing.Size(132, 20)
        Me.SQLAuthentication2.TabIndex = 41
        Me.SQLAuthentication2.Text = "SQL Authentication"
        '
        'SQLAuthentication1
        '
        Me.SQLAuthentication1.Checked = True
        Me.SQLAuthentication1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SQLAuthentication1.ForeColor = System.Drawing.Color.Yellow
        Me.SQLAuthentication1.Location = New System.Drawing.Point(12, 44)
        Me.SQLAuthentication1.Name = "SQLAuthentication1"
        Me.SQLAuthentication1.Size = New System.Drawing.Size(160, 20)
        Me.SQLAuthentication1.TabIndex = 40
        Me.SQLAuthentication1.TabStop = True
        Me.SQLAuthentication1.Text = "Windows Authentication"
        '
        'SQLCreateDatabase
        '
        Me.SQLCreateDatabase.Enabled = False
        Me.SQLCreateDatabase.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SQLCreateDatabase.ForeColor = System.Drawing.Color.Lime
        Me.SQLCreateDatabase.LinkColor = System.Drawing.Color.Lime
        Me.SQLCreateDatabase.Location = New System.Drawing.Point(10, 136)
        Me.SQLCreateDatabase.Name = "SQLCreateDatabase"
        Me.SQLCreateDatabase.Size = New System.Drawing.Size(100, 14)
        Me.SQLCreateDatabase.TabIndex = 39
        Me.SQLCreateDatabase.TabStop = True
        Me.SQLCreateDatabase.Text = "Create Database"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 14)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "MS SQL 2005 Server Address:"
        '
        'Server
        '
        Me.Server.Location = New System.Drawing.Point(10, 21)
        Me.Server.Name = "Server"
        Me.Server.Size = New System.Drawing.Size(273, 19)
        Me.Server.TabIndex = 29
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Lime
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel1.Location = New System.Drawing.Point(288, 24)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(47, 14)
        Me.LinkLabel1.TabIndex = 35
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Explore"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "User Name:"
        '
        'UserName
        '
        Me.UserName.Enabled = False
        Me.UserName.Location = New System.Drawing.Point(10, 80)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(130, 19)
        Me.UserName.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(180, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Password:"
        '
        'Password
        '
        Me.Password.Enabled = False
        Me.Password.Location = New System.Drawing.Point(180, 80)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(107, 19)
        Me.Password.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 14)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Database:"
        '
        'DatabaseName
        '
        Me.DatabaseName.Location = New System.Drawing.Point(10, 116)
        Me.DatabaseName.Name = "DatabaseName"
        Me.DatabaseName.Size = New System.Drawing.Size(207, 19)
        Me.DatabaseName.TabIndex = 37
        '
        'SQLDatabaseBrowse
        '
        Me.SQLDatabaseBrowse.Enabled = False
        Me.SQLDatabaseBrowse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SQLDatabaseBrowse.ForeColor = System.Drawing.Color.Lime
        Me.SQLDatabaseBrowse.LinkColor = System.Drawing.Color.Lime
        Me.SQLDatabaseBrowse.Location = New System.Drawing.Point(220, 120)
        Me.SQLDatabaseBrowse.Name = "SQLDatabaseBrowse"
        Me.SQLDatabaseBrowse.Size = New System.Drawing.Size(53, 13)
        Me.SQLDatabaseBrowse.TabIndex = 38
        Me.SQLDatabaseBrowse.TabStop = True
        Me.SQLDatabaseBrowse.Text = "Browse"
        '
        'DataServiceTypeTitle
        '
        Me.DataServiceTypeTitle.BackColor = System.Drawing.Color.Black
        Me.DataServiceTypeTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataServiceTypeTitle.ForeColor = System.Drawing.Color.Lime
        Me.DataServiceTypeTitle.Location = New System.Drawing.Point(54, 42)
        Me.DataServiceTypeTitle.Name = "DataServiceTypeTitle"
        Me.DataServiceTypeTitle.Size = New System.Drawing.Size(608, 20)
        Me.DataServiceTypeTitle.TabIndex = 39
        Me.DataServiceTypeTitle.TabStop = False
        Me.DataServiceTypeTitle.Text = "Full"
        '
        'DataServiceTypeCaption
        '
        Me.DataServiceTypeCaption.BackColor = System.Drawing.Color.Black
        Me.DataServiceTypeCaption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataServiceTypeCaption.ForeColor = System.Drawing.Color.White
        Me.DataServiceTypeCaption.Location = New System.Drawing.Point(57, 71)
        Me.DataServiceTypeCaption.Name = "DataServiceTypeCaption"
        Me.DataServiceTypeCaption.Size = New System.Drawing.Size(608, 53)
        Me.DataServiceTypeCaption.TabIndex = 38
        '
        'SelectDatabaseType
        '
        Me.SelectDatabaseType.BackColor = System.Drawing.Color.Black
        Me.SelectDatabaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelectDatabaseType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectDatabaseType.ForeColor = System.Drawing.Color.White
        Me.SelectDatabaseType.Items.AddRange(New Object() {"Microsoft SQL 2005 Server", "XML Sheets"})
        Me.SelectDatabaseType.Location = New System.Drawing.Point(16, 11)
        Me.SelectDatabaseType.Name = "SelectDatabaseType"
        Me.SelectDatabaseType.Size = New System.Drawing.Size(256, 24)
        Me.SelectDatabaseType.TabIndex = 32
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(7, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(170, 20)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "Data Service Type"
        '
        'xml_group
        '
        Me.xml_group.Controls.Add(Me.Label27)
        Me.xml_group.Controls.Add(Me.XMLPath)
        Me.xml_group.Controls.Add(Me.LinkLabel9)
        Me.xml_group.ForeColor = System.Drawing.Color.Lime
        Me.xml_group.Location = New System.Drawing.Point(136, 139)
        Me.xml_group.Name = "xml_group"
        Me.xml_group.Size = New System.Drawing.Size(439, 75)
        Me.xml_group.TabIndex = 36
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(7, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(153, 14)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "XML Sheet Storage Folder:"
        '
        'XMLPath
        '
        Me.XMLPath.Location = New System.Drawing.Point(8, 26)
        Me.XMLPath.Name = "XMLPath"
        Me.XMLPath.Size = New System.Drawing.Size(273, 19)
        Me.XMLPath.TabIndex = 29
        '
        'LinkLabel9
        '
        Me.LinkLabel9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel9.ForeColor = System.Drawing.Color.Lime
        Me.LinkLabel9.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel9.Location = New System.Drawing.Point(288, 33)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(47, 14)
        Me.LinkLabel9.TabIndex = 35
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Explore"
        '
        'p_GeneralSettings
        '
        Me.p_GeneralSettings.BackColor = System.Drawing.Color.Black
        Me.p_GeneralSettings.Controls.Add(Me.CrawlerModeCaption)
        Me.p_GeneralSettings.Controls.Add(Me.CrawlerModeTitle)
        Me.p_GeneralSettings.Controls.Add(Me.SelectedCrawlerMode)
        Me.p_GeneralSettings.Controls.Add(Me.PageRestrictedOptions)
        Me.p_GeneralSettings.Controls.Add(Me.FreeWillOptions)
        Me.p_GeneralSettings.Controls.Add(Me.SiteRestrictedCrawlOptions)
        Me.p_GeneralSettings.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.p_GeneralSettings.ForeColor = System.Drawing.Color.Black
        Me.p_GeneralSettings.Location = New System.Drawing.Point(1, 135)
        Me.p_GeneralSettings.Name = "p_GeneralSettings"
        Me.p_GeneralSettings.Size = New System.Drawing.Size(723, 348)
        Me.p_GeneralSettings.TabIndex = 25
        '
        'CrawlerModeCaption
        '
        Me.CrawlerModeCaption.AutoSize = True
        Me.CrawlerModeCaption.ForeColor = System.Drawing.Color.White
        Me.CrawlerModeCaption.Location = New System.Drawing.Point(69, 74)
        Me.CrawlerModeCaption.Name = "CrawlerModeCaption"
        Me.CrawlerModeCaption.Size = New System.Drawing.Size(0, 14)
        Me.CrawlerModeCaption.TabIndex = 42
        '
        'CrawlerModeTitle
        '
        Me.CrawlerModeTitle.BackColor = System.Drawing.Color.Transparent
        Me.CrawlerModeTitle.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CrawlerModeTitle.ForeColor = System.Drawing.Color.Lime
        Me.CrawlerModeTitle.Location = New System.Drawing.Point(54, 42)
        Me.CrawlerModeTitle.Name = "CrawlerModeTitle"
        Me.CrawlerModeTitle.Size = New System.Drawing.Size(608, 20)
        Me.CrawlerModeTitle.TabIndex = 41
        Me.CrawlerModeTitle.TabStop = False
        Me.CrawlerModeTitle.Text = "Full"
        '
        'SelectedCrawlerMode
        '
        Me.SelectedCrawlerMode.BackColor = System.Drawing.Color.Black
        Me.SelectedCrawlerMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelectedCrawlerMode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedCrawlerMode.ForeColor = System.Drawing.Color.White
        Me.SelectedCrawlerMode.Items.AddRange(New Object() {"Free Will", "Site Restricted", "Specific Pages"})
        Me.SelectedCrawlerMode.Location = New System.Drawing.Point(16, 11)
        Me.SelectedCrawlerMode.Name = "SelectedCrawlerMode"
        Me.SelectedCrawlerMode.Size = New System.Drawing.Size(325, 24)
        Me.SelectedCrawlerMode.TabIndex = 32
        '
        'PageRestrictedOptions
        '
        Me.PageRestrictedOptions.Controls.Add(Me.SpecPagePageList)
        Me.PageRestrictedOptions.Controls.Add(Me.Label2)
        Me.PageRestrictedOptions.Controls.Add(Me.LinkLabel14)
        Me.PageRestrictedOptions.Controls.Add(Me.LinkLabel13)
        Me.PageRestrictedOptions.Controls.Add(Me.Label32)
        Me.PageRestrictedOptions.Controls.Add(Me.LinkLabel5)
        Me.PageRestrictedOptions.Controls.Add(Me.Label13)
        Me.PageRestrictedOptions.Controls.Add(Me.SpecPageAddPage)
        Me.PageRestrictedOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageRestrictedOptions.Location = New System.Drawing.Point(112, 105)
        Me.PageRestrictedOptions.Name = "PageRestrictedOptions"
        Me.PageRestrictedOptions.Size = New System.Drawing.Size(581, 236)
        Me.PageRestrictedOptions.TabIndex = 37
        '
        'SpecPagePageList
        '
        Me.SpecPagePageList.BackColor = System.Drawing.Color.Black
        Me.SpecPagePageList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpecPagePageList.ForeColor = System.Drawing.Color.White
        Me.SpecPagePageList.Location = New System.Drawing.Point(86, 126)
        Me.SpecPagePageList.Name = "SpecPagePageList"
        Me.SpecPagePageList.Size = New System.Drawing.Size(429, 56)
        Me.SpecPagePageList.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(83, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 21)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Page(s) to be Explored:"
        '
        'LinkLabel14
        '
        Me.LinkLabel14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel14.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel14.Location = New System.Drawing.Point(412, 62)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(80, 15)
        Me.LinkLabel14.TabIndex = 40
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "Load Site List"
        Me.LinkLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel13
        '
        Me.LinkLabel13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel13.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel13.Location = New System.Drawing.Point(336, 192)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(181, 18)
        Me.LinkLabel13.TabIndex = 39
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "Remove Selected Page Address"
        Me.LinkLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(43, 15)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(160, 17)
        Me.Label32.TabIndex = 38
        Me.Label32.Text = "Website Address:"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel5.Location = New System.Drawing.Point(378, 62)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(40, 14)
        Me.LinkLabel5.TabIndex = 37
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Add"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(59, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 14)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Page Address:"
        '
        'SpecPageAddPage
        '
        Me.SpecPageAddPage.BackColor = System.Drawing.Color.Black
        Me.SpecPageAddPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpecPageAddPage.ForeColor = System.Drawing.Color.White
        Me.SpecPageAddPage.Location = New System.Drawing.Point(44, 34)
        Me.SpecPageAddPage.Name = "SpecPageAddPage"
        Me.SpecPageAddPage.Size = New System.Drawing.Size(442, 20)
        Me.SpecPageAddPage.TabIndex = 34
        Me.SpecPageAddPage.Text = "http://"
        '
        'FreeWillOptions
        '
        Me.FreeWillOptions.Controls.Add(Me.p_StartENDIP)
        Me.FreeWillOptions.Controls.Add(Me.p_SiteFeed)
        Me.FreeWillOptions.Controls.Add(Me.RadioButton4)
        Me.FreeWillOptions.Controls.Add(Me.RadioButton3)
        Me.FreeWillOptions.Location = New System.Drawing.Point(115, 109)
        Me.FreeWillOptions.Name = "FreeWillOptions"
        Me.FreeWillOptions.Size = New System.Drawing.Size(577, 230)
        Me.FreeWillOptions.TabIndex = 36
        '
        'p_StartENDIP
        '
        Me.p_StartENDIP.Controls.Add(Me.eIP4)
        Me.p_StartENDIP.Controls.Add(Me.eIP3)
        Me.p_StartENDIP.Controls.Add(Me.eIP2)
        Me.p_StartENDIP.Controls.Add(Me.Label31)
        Me.p_StartENDIP.Controls.Add(Me.eIP1)
        Me.p_StartENDIP.Controls.Add(Me.sIP4)
        Me.p_StartENDIP.Controls.Add(Me.sIP3)
        Me.p_StartENDIP.Controls.Add(Me.sIP2)
        Me.p_StartENDIP.Controls.Add(Me.Label30)
        Me.p_StartENDIP.Controls.Add(Me.sIP1)
        Me.p_StartENDIP.Location = New System.Drawing.Point(161, 142)
        Me.p_StartENDIP.Name = "p_StartENDIP"
        Me.p_StartENDIP.Size = New System.Drawing.Size(354, 74)
        Me.p_StartENDIP.TabIndex = 42
        '
        'eIP4
        '
        Me.eIP4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eIP4.Location = New System.Drawing.Point(302, 36)
        Me.eIP4.Name = "eIP4"
        Me.eIP4.Size = New System.Drawing.Size(38, 20)
        Me.eIP4.TabIndex = 43
        Me.eIP4.Text = "254"
        '
        'eIP3
        '
        Me.eIP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eIP3.Location = New System.Drawing.Point(263, 36)
        Me.eIP3.Name = "eIP3"
        Me.eIP3.Size = New System.Drawing.Size(38, 20)
        Me.eIP3.TabIndex = 42
        Me.eIP3.Text = "254"
        '
        'eIP2
        '
        Me.eIP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eIP2.Location = New System.Drawing.Point(224, 36)
        Me.eIP2.Name = "eIP2"
        Me.eIP2.Size = New System.Drawing.Size(38, 20)
        Me.eIP2.TabIndex = 41
        Me.eIP2.Text = "254"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(183, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(139, 18)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Ending IP Address"
        '
        'eIP1
        '
        Me.eIP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eIP1.Location = New System.Drawing.Point(185, 36)
        Me.eIP1.Name = "eIP1"
        Me.eIP1.Size = New System.Drawing.Size(38, 20)
        Me.eIP1.TabIndex = 39
        Me.eIP1.Text = "254"
        '
        'sIP4
        '
        Me.sIP4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sIP4.Location = New System.Drawing.Point(128, 36)
        Me.sIP4.Name = "sIP4"
        Me.sIP4.Size = New System.Drawing.Size(38, 20)
        Me.sIP4.TabIndex = 38
        Me.sIP4.Text = "1"
        '
        'sIP3
        '
        Me.sIP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sIP3.Location = New System.Drawing.Point(89, 36)
        Me.sIP3.Name = "sIP3"
        Me.sIP3.Size = New System.Drawing.Size(38, 20)
        Me.sIP3.TabIndex = 37
        Me.sIP3.Text = "0"
        '
        'sIP2
        '
        Me.sIP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sIP2.Location = New System.Drawing.Point(50, 36)
        Me.sIP2.Name = "sIP2"
        Me.sIP2.Size = New System.Drawing.Size(38, 20)
        Me.sIP2.TabIndex = 36
        Me.sIP2.Text = "0"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(11, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(142, 17)
        Me.Label30.TabIndex = 35
        Me.Label30.Text = "Starting IP Address"
        '
        'sIP1
        '
        Me.sIP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sIP1.Location = New System.Drawing.Point(11, 36)
        Me.sIP1.Name = "sIP1"
        Me.sIP1.Size = New System.Drawing.Size(38, 20)
        Me.sIP1.TabIndex = 34
        Me.sIP1.Text = "1"
        '
        'p_SiteFeed
        '
        Me.p_SiteFeed.Controls.Add(Me.Label34)
        Me.p_SiteFeed.Controls.Add(Me.UrlEntryPoint)
        Me.p_SiteFeed.Enabled = False
        Me.p_SiteFeed.Location = New System.Drawing.Point(73, 40)
        Me.p_SiteFeed.Name = "p_SiteFeed"
        Me.p_SiteFeed.Size = New System.Drawing.Size(330, 52)
        Me.p_SiteFeed.TabIndex = 41
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(7, 7)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(173, 14)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Entry Point Web Site Address:"
        '
        'UrlEntryPoint
        '
        Me.UrlEntryPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UrlEntryPoint.Location = New System.Drawing.Point(7, 21)
        Me.UrlEntryPoint.Name = "UrlEntryPoint"
        Me.UrlEntryPoint.Size = New System.Drawing.Size(306, 20)
        Me.UrlEntryPoint.TabIndex = 34
        Me.UrlEntryPoint.Text = "http://"
        '
        'RadioButton4
        '
        Me.RadioButton4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Yellow
        Me.RadioButton4.Location = New System.Drawing.Point(73, 16)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(111, 18)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.Text = "URL Entry Point"
        '
        'RadioButton3
        '
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Yellow
        Me.RadioButton3.Location = New System.Drawing.Point(161, 120)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(93, 17)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "IP Discovery"
        '
        'SiteRestrictedCrawlOptions
        '
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.Label14)
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.Label28)
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.LinkLabel12)
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.LinkLabel11)
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.LinkLabel4)
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.SiteResSiteList)
        Me.SiteRestrictedCrawlOptions.Controls.Add(Me.SiteResAddSite)
        Me.SiteRestrictedCrawlOptions.Location = New System.Drawing.Point(115, 108)
        Me.SiteRestrictedCrawlOptions.Name = "SiteRestrictedCrawlOptions"
        Me.SiteRestrictedCrawlOptions.Size = New System.Drawing.Size(579, 230)
        Me.SiteRestrictedCrawlOptions.TabIndex = 38
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(46, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(308, 14)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Website To Add To The Sites To Be Explorered List:"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(77, 96)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(179, 14)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "Site(s) To Be Explored List:"
        '
        'LinkLabel12
        '
        Me.LinkLabel12.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel12.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel12.Location = New System.Drawing.Point(389, 64)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(73, 18)
        Me.LinkLabel12.TabIndex = 39
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "Load Site List"
        Me.LinkLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel11
        '
        Me.LinkLabel11.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel11.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel11.Location = New System.Drawing.Point(408, 191)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(167, 14)
        Me.LinkLabel11.TabIndex = 38
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Remove Selected Web Site"
        Me.LinkLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Lime
        Me.LinkLabel4.Location = New System.Drawing.Point(466, 65)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(28, 17)
        Me.LinkLabel4.TabIndex = 37
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Add"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SiteResSiteList
        '
        Me.SiteResSiteList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteResSiteList.Location = New System.Drawing.Point(78, 113)
        Me.SiteResSiteList.Name = "SiteResSiteList"
        Me.SiteResSiteList.Size = New System.Drawing.Size(468, 69)
        Me.SiteResSiteList.TabIndex = 36
        '
        'SiteResAddSite
        '
        Me.SiteResAddSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteResAddSite.Location = New System.Drawing.Point(49, 35)
        Me.SiteResAddSite.Name = "SiteResAddSite"
        Me.SiteResAddSite.Size = New System.Drawing.Size(445, 20)
        Me.SiteResAddSite.TabIndex = 34
        Me.SiteResAddSite.Text = "http://"
        '
        'p_Schedule
        '
        Me.p_Schedule.BackColor = System.Drawing.Color.Transparent
        Me.p_Schedule.Controls.Add(Me.p_WeeklySchedule)
        Me.p_Schedule.Controls.Add(Me.SchedulingModeTitle)
        Me.p_Schedule.Controls.Add(Me.SchedulingModeCaption)
        Me.p_Schedule.Controls.Add(Me.Schedulemode)
        Me.p_Schedule.Controls.Add(Me.CheckBox8)
        Me.p_Schedule.Location = New System.Drawing.Point(10, 135)
        Me.p_Schedule.Name = "p_Schedule"
        Me.p_Schedule.Size = New System.Drawing.Size(688, 327)
        Me.p_Schedule.TabIndex = 25
        '
        'p_WeeklySchedule
        '
        Me.p_WeeklySchedule.Controls.Add(Me.Weekdays)
        Me.p_WeeklySchedule.Controls.Add(Me.StartTime)
        Me.p_WeeklySchedule.Controls.Add(Me.Label17)
        Me.p_WeeklySchedule.Controls.Add(Me.Label15)
        Me.p_WeeklySchedule.Controls.Add(Me.Label19)
        Me.p_WeeklySchedule.Controls.Add(Me.StopTime)
        Me.p_WeeklySchedule.Location = New System.Drawing.Point(79, 112)
        Me.p_WeeklySchedule.Name = "p_WeeklySchedule"
        Me.p_WeeklySchedule.Size = New System.Drawing.Size(531, 161)
        Me.p_WeeklySchedule.TabIndex = 61
        '
        'Weekdays
        '
        Me.Weekdays.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.Weekdays.Location = New System.Drawing.Point(32, 33)
        Me.Weekdays.Name = "Weekdays"
        Me.Weekdays.Size = New System.Drawing.Size(180, 109)
        Me.Weekdays.TabIndex = 59
        '
        'StartTime
        '
        Me.StartTime.Location = New System.Drawing.Point(254, 70)
        Me.StartTime.Name = "StartTime"
        Me.StartTime.Size = New System.Drawing.Size(96, 20)
        Me.StartTime.TabIndex = 50
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(380, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 16)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Stop Time:"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(254, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "Start Time:"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 16)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Select Days of Operation:"
        '
        'StopTime
        '
        Me.StopTime.Location = New System.Drawing.Point(380, 70)
        Me.StopTime.Name = "StopTime"
        Me.StopTime.Size = New System.Drawing.Size(100, 20)
        Me.StopTime.TabIndex = 51
        '
        'SchedulingModeTitle
        '
        Me.SchedulingModeTitle.BackColor = System.Drawing.Color.Transparent
        Me.SchedulingModeTitle.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchedulingModeTitle.ForeColor = System.Drawing.Color.Lime
        Me.SchedulingModeTitle.Location = New System.Drawing.Point(54, 42)
        Me.SchedulingModeTitle.Name = "SchedulingModeTitle"
        Me.SchedulingModeTitle.Size = New System.Drawing.Size(608, 20)
        Me.SchedulingModeTitle.TabIndex = 58
        Me.SchedulingModeTitle.TabStop = False
        Me.SchedulingModeTitle.Text = "Full"
        '
        'SchedulingModeCaption
        '
        Me.SchedulingModeCaption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchedulingModeCaption.ForeColor = System.Drawing.Color.Black
        Me.SchedulingModeCaption.Location = New System.Drawing.Point(54, 67)
        Me.SchedulingModeCaption.Name = "SchedulingModeCaption"
        Me.SchedulingModeCaption.Size = New System.Drawing.Size(608, 47)
        Me.SchedulingModeCaption.TabIndex = 57
        '
        'Schedulemode
        '
        Me.Schedulemode.BackColor = System.Drawing.Color.Black
        Me.Schedulemode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Schedulemode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schedulemode.ForeColor = System.Drawing.Color.White
        Me.Schedulemode.Items.AddRange(New Object() {"Run Continuously", "Weekly Schedule", ""})
        Me.Schedulemode.Location = New System.Drawing.Point(16, 11)
        Me.Schedulemode.Name = "Schedulemode"
        Me.Schedulemode.Size = New System.Drawing.Size(325, 24)
        Me.Schedulemode.TabIndex = 54
        '
        'CheckBox8
        '
        Me.CheckBox8.Enabled = False
        Me.CheckBox8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.ForeColor = System.Drawing.Color.Yellow
        Me.CheckBox8.Location = New System.Drawing.Point(447, 295)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(204, 20)
        Me.CheckBox8.TabIndex = 55
        Me.CheckBox8.Text = "Reset Session Upon Completion"
        Me.CheckBox8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox8.Visible = False
        '
        'p_Welcome
        '
        Me.p_Welcome.Controls.Add(Me.Label33)
        Me.p_Welcome.Controls.Add(Me.SessionName)
        Me.p_Welcome.Controls.Add(Me.Label6)
        Me.p_Welcome.Location = New System.Drawing.Point(10, 135)
        Me.p_Welcome.Name = "p_Welcome"
        Me.p_Welcome.Size = New System.Drawing.Size(699, 330)
        Me.p_Welcome.TabIndex = 35
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(16, 11)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(152, 32)
        Me.Label33.TabIndex = 34
        Me.Label33.Text = "Welcome"
        '
        'SessionName
        '
        Me.SessionName.Location = New System.Drawing.Point(199, 146)
        Me.SessionName.Name = "SessionName"
        Me.SessionName.Size = New System.Drawing.Size(288, 20)
        Me.SessionName.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(199, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 20)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Session Name:"
        '
        'PageCaption
        '
        Me.PageCaption.BackColor = System.Drawing.Color.Black
        Me.PageCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PageCaption.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageCaption.ForeColor = System.Drawing.Color.White
        Me.PageCaption.Location = New System.Drawing.Point(84, 77)
        Me.PageCaption.Name = "PageCaption"
        Me.PageCaption.Size = New System.Drawing.Size(619, 44)
        Me.PageCaption.TabIndex = 20
        Me.PageCaption.Text = "This wizard will help you create a new web crawler session.  First, name the sessi" & _
            "on and then click the ""Next"" button when you are ready to continue."
        Me.PageCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Caption
        '
        Me.Caption.BackColor = System.Drawing.Color.Black
        Me.Caption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Caption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption.ForeColor = System.Drawing.Color.White
        Me.Caption.Location = New System.Drawing.Point(9, 6)
        Me.Caption.Name = "Caption"
        Me.Caption.Size = New System.Drawing.Size(232, 21)
        Me.Caption.TabIndex = 0
        Me.Caption.Text = "Create New Web Crawler Session"
        Me.Caption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NextButton
        '
        Me.NextButton.BackColor = System.Drawing.Color.White
        Me.NextButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NextButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.ForeColor = System.Drawing.Color.Black
        Me.NextButton.Location = New System.Drawing.Point(612, 488)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(86, 27)
        Me.NextButton.TabIndex = 31
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = False
        '
        'PrevButton
        '
        Me.PrevButton.BackColor = System.Drawing.Color.White
        Me.PrevButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrevButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevButton.ForeColor = System.Drawing.Color.Black
        Me.PrevButton.Location = New System.Drawing.Point(519, 488)
        Me.PrevButton.Name = "PrevButton"
        Me.PrevButton.Size = New System.Drawing.Size(86, 27)
        Me.PrevButton.TabIndex = 32
        Me.PrevButton.Text = "Previous"
        Me.PrevButton.UseVisualStyleBackColor = False
        '
        'l_3
        '
        Me.l_3.AutoSize = True
        Me.l_3.BackColor = System.Drawing.Color.Black
        Me.l_3.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_3.ForeColor = System.Drawing.Color.White
        Me.l_3.Location = New System.Drawing.Point(255, 7)
        Me.l_3.Name = "l_3"
        Me.l_3.Size = New System.Drawing.Size(108, 14)
        Me.l_3.TabIndex = 55
        Me.l_3.Text = "Collection Options"
        Me.l_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_5
        '
        Me.l_5.AutoSize = True
        Me.l_5.BackColor = System.Drawing.Color.Black
        Me.l_5.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_5.ForeColor = System.Drawing.Color.White
        Me.l_5.Location = New System.Drawing.Point(441, 7)
        Me.l_5.Name = "l_5"
        Me.l_5.Size = New System.Drawing.Size(104, 14)
        Me.l_5.TabIndex = 54
        Me.l_5.Text = "Keyword Filtering"
        Me.l_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_4
        '
        Me.l_4.AutoSize = True
        Me.l_4.BackColor = System.Drawing.Color.Black
        Me.l_4.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_4.ForeColor = System.Drawing.Color.White
        Me.l_4.Location = New System.Drawing.Point(368, 7)
        Me.l_4.Name = "l_4"
        Me.l_4.Size = New System.Drawing.Size(68, 14)
        Me.l_4.TabIndex = 53
        Me.l_4.Text = "Scheduling"
        Me.l_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_2
        '
        Me.l_2.AutoSize = True
        Me.l_2.BackColor = System.Drawing.Color.Black
        Me.l_2.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_2.ForeColor = System.Drawing.Color.White
        Me.l_2.Location = New System.Drawing.Point(176, 7)
        Me.l_2.Name = "l_2"
        Me.l_2.Size = New System.Drawing.Size(74, 14)
        Me.l_2.TabIndex = 52
        Me.l_2.Text = "Data Service"
        Me.l_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_1
        '
        Me.l_1.AutoSize = True
        Me.l_1.BackColor = System.Drawing.Color.Black
        Me.l_1.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_1.ForeColor = System.Drawing.Color.White
        Me.l_1.Location = New System.Drawing.Point(86, 7)
        Me.l_1.Name = "l_1"
        Me.l_1.Size = New System.Drawing.Size(85, 14)
        Me.l_1.TabIndex = 51
        Me.l_1.Text = "Crawler Mode"
        Me.l_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_0
        '
        Me.l_0.AutoSize = True
        Me.l_0.BackColor = System.Drawing.Color.Black
        Me.l_0.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_0.ForeColor = System.Drawing.Color.White
        Me.l_0.Location = New System.Drawing.Point(23, 7)
        Me.l_0.Name = "l_0"
        Me.l_0.Size = New System.Drawing.Size(58, 14)
        Me.l_0.TabIndex = 50
        Me.l_0.Text = "Welcome"
        Me.l_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.l_6)
        Me.Panel1.Controls.Add(Me.l_3)
        Me.Panel1.Controls.Add(Me.l_5)
        Me.Panel1.Controls.Add(Me.l_2)
        Me.Panel1.Controls.Add(Me.l_1)
        Me.Panel1.Controls.Add(Me.l_0)
        Me.Panel1.Controls.Add(Me.l_4)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(33, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(629, 31)
        Me.Panel1.TabIndex = 34
        '
        'l_6
        '
        Me.l_6.AutoSize = True
        Me.l_6.BackColor = System.Drawing.Color.Black
        Me.l_6.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_6.ForeColor = System.Drawing.Color.White
        Me.l_6.Location = New System.Drawing.Point(550, 7)
        Me.l_6.Name = "l_6"
        Me.l_6.Size = New System.Drawing.Size(54, 14)
        Me.l_6.TabIndex = 56
        Me.l_6.Text = "Finished"
        Me.l_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(376, 488)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 27)
        Me.Button1.TabIndex = 43
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'KeyWordMust
        '
        Me.KeyWordMust.Location = New System.Drawing.Point(85, 73)
        Me.KeyWordMust.Multiline = True
        Me.KeyWordMust.Name = "KeyWordMust"
        Me.KeyWordMust.Size = New System.Drawing.Size(536, 64)
        Me.KeyWordMust.TabIndex = 46
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(85, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(193, 14)
        Me.Label21.TabIndex = 49
        Me.Label21.Text = "Selective Filter:"
        '
        'KeywordNot
        '
        Me.KeywordNot.Location = New System.Drawing.Point(85, 217)
        Me.KeywordNot.Multiline = True
        Me.KeywordNot.Name = "KeywordNot"
        Me.KeywordNot.Size = New System.Drawing.Size(536, 64)
        Me.KeywordNot.TabIndex = 50
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(85, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(193, 14)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Discard Filter:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(85, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(323, 28)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Pages that contain the keywords or phrases listed below will be the only pages th" & _
            "at are added to the database. "
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(85, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(323, 28)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Pages that contain the  keywords or phrases listed below will be discarded even i" & _
            "f they also contain the selective filter."
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Yellow
        Me.Label23.Location = New System.Drawing.Point(85, 284)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(230, 14)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "Use one line for each keyword or phrase."
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Yellow
        Me.Label24.Location = New System.Drawing.Point(85, 137)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(230, 14)
        Me.Label24.TabIndex = 56
        Me.Label24.Text = "Use one line for each keyword or phrase."
        '
        'p_filtering
        '
        Me.p_filtering.BackColor = System.Drawing.Color.Black
        Me.p_filtering.Controls.Add(Me.Label24)
        Me.p_filtering.Controls.Add(Me.Label23)
        Me.p_filtering.Controls.Add(Me.Label9)
        Me.p_filtering.Controls.Add(Me.Label8)
        Me.p_filtering.Controls.Add(Me.Label7)
        Me.p_filtering.Controls.Add(Me.KeywordNot)
        Me.p_filtering.Controls.Add(Me.Label21)
        Me.p_filtering.Controls.Add(Me.KeyWordMust)
        Me.p_filtering.Location = New System.Drawing.Point(10, 135)
        Me.p_filtering.Name = "p_filtering"
        Me.p_filtering.Size = New System.Drawing.Size(702, 327)
        Me.p_filtering.TabIndex = 33
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(16, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(152, 32)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Finished"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Black
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(57, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(633, 55)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'FinSettings
        '
        Me.FinSettings.BackColor = System.Drawing.Color.Black
        Me.FinSettings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FinSettings.ForeColor = System.Drawing.Color.White
        Me.FinSettings.Location = New System.Drawing.Point(15, 113)
        Me.FinSettings.Name = "FinSettings"
        Me.FinSettings.ReadOnly = True
        Me.FinSettings.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.FinSettings.Size = New System.Drawing.Size(665, 199)
        Me.FinSettings.TabIndex = 35
        Me.FinSettings.Text = ""
        '
        'p_Finished
        '
        Me.p_Finished.BackColor = System.Drawing.Color.Black
        Me.p_Finished.Controls.Add(Me.Label20)
        Me.p_Finished.Controls.Add(Me.Label16)
        Me.p_Finished.Controls.Add(Me.FinSettings)
        Me.p_Finished.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.p_Finished.Location = New System.Drawing.Point(10, 135)
        Me.p_Finished.Name = "p_Finished"
        Me.p_Finished.Size = New System.Drawing.Size(695, 333)
        Me.p_Finished.TabIndex = 36
        Me.p_Finished.Visible = False
        '
        'Add_Modify_Datasource
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(726, 532)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PageCaption)
        Me.Controls.Add(Me.PrevButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.Caption)
        Me.Controls.Add(Me.p_DatabaseSettings)
        Me.Controls.Add(Me.p_ServerSettings)
        Me.Controls.Add(Me.p_Finished)
        Me.Controls.Add(Me.p_Schedule)
        Me.Controls.Add(Me.p_GeneralSettings)
        Me.Controls.Add(Me.p_Welcome)
        Me.Controls.Add(Me.p_filtering)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Add_Modify_Datasource"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.p_DatabaseSettings.ResumeLayout(False)
        Me.p_DatabaseSettings.PerformLayout()
        CType(Me.WorkerCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownloadSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.p_ServerSettings.ResumeLayout(False)
        Me.SQL_Group.ResumeLayout(False)
        Me.SQL_Group.PerformLayout()
        Me.xml_group.ResumeLayout(False)
        Me.xml_group.PerformLayout()
        Me.p_GeneralSettings.ResumeLayout(False)
        Me.p_GeneralSettings.PerformLayout()
        Me.PageRestrictedOptions.ResumeLayout(False)
        Me.PageRestrictedOptions.PerformLayout()
        Me.FreeWillOptions.ResumeLayout(False)
        Me.p_StartENDIP.ResumeLayout(False)
        Me.p_StartENDIP.PerformLayout()
        Me.p_SiteFeed.ResumeLayout(False)
        Me.p_SiteFeed.PerformLayout()
        Me.SiteRestrictedCrawlOptions.ResumeLayout(False)
        Me.SiteRestrictedCrawlOptions.PerformLayout()
        Me.p_Schedule.ResumeLayout(False)
        Me.p_WeeklySchedule.ResumeLayout(False)
        Me.p_WeeklySchedule.PerformLayout()
        Me.p_Welcome.ResumeLayout(False)
        Me.p_Welcome.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.p_filtering.ResumeLayout(False)
        Me.p_filtering.PerformLayout()
        Me.p_Finished.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
