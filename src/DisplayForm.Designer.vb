Partial Class DisplayForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayForm))
        Me.p_PageButtons = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.AddWorkerButton = New System.Windows.Forms.Button
        Me.RemoveWorkerButton = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.P_Menu = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.p_main = New System.Windows.Forms.Panel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.p_WorkersDetails = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Details = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.SelectedWorker = New System.Windows.Forms.NumericUpDown
        Me.P_Search = New System.Windows.Forms.Panel
        Me.p_SessionList = New System.Windows.Forms.Panel
        Me.DBlist = New System.Windows.Forms.ListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.SearchResults = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.SearchWhat = New System.Windows.Forms.ComboBox
        Me.ResCount = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.MouseWatch = New System.Windows.Forms.Timer(Me.components)
        Me.CountList = New System.Windows.Forms.ImageList(Me.components)
        Me.P_AS = New System.Windows.Forms.Panel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.p_Stats = New System.Windows.Forms.Panel
        Me.RecordCount = New System.Windows.Forms.Label
        Me.PPM = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ASTIMER = New System.Windows.Forms.Timer(Me.components)
        Me.SessionDetails = New System.Windows.Forms.Timer(Me.components)
        Me.p_MainDisplay = New System.Windows.Forms.Panel
        Me.p_PageButtons.SuspendLayout()
        Me.P_Menu.SuspendLayout()
        Me.p_main.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.p_WorkersDetails.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectedWorker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_Search.SuspendLayout()
        Me.p_SessionList.SuspendLayout()
        Me.P_AS.SuspendLayout()
        Me.p_Stats.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.p_MainDisplay.SuspendLayout()
        Me.SuspendLayout()
        '
        'p_PageButtons
        '
        Me.p_PageButtons.BackColor = System.Drawing.Color.Gray
        Me.p_PageButtons.Controls.Add(Me.Button8)
        Me.p_PageButtons.Controls.Add(Me.AddWorkerButton)
        Me.p_PageButtons.Controls.Add(Me.RemoveWorkerButton)
        Me.p_PageButtons.ForeColor = System.Drawing.Color.White
        Me.p_PageButtons.Location = New System.Drawing.Point(1, 238)
        Me.p_PageButtons.Name = "p_PageButtons"
        Me.p_PageButtons.Size = New System.Drawing.Size(565, 36)
        Me.p_PageButtons.TabIndex = 59
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(5, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(181, 27)
        Me.Button8.TabIndex = 61
        Me.Button8.Text = "Close Selected Session"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'AddWorkerButton
        '
        Me.AddWorkerButton.BackColor = System.Drawing.Color.White
        Me.AddWorkerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddWorkerButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddWorkerButton.ForeColor = System.Drawing.Color.Black
        Me.AddWorkerButton.Location = New System.Drawing.Point(304, 6)
        Me.AddWorkerButton.Name = "AddWorkerButton"
        Me.AddWorkerButton.Size = New System.Drawing.Size(128, 27)
        Me.AddWorkerButton.TabIndex = 34
        Me.AddWorkerButton.Text = "Add Worker"
        Me.AddWorkerButton.UseVisualStyleBackColor = False
        '
        'RemoveWorkerButton
        '
        Me.RemoveWorkerButton.BackColor = System.Drawing.Color.White
        Me.RemoveWorkerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveWorkerButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveWorkerButton.ForeColor = System.Drawing.Color.Black
        Me.RemoveWorkerButton.Location = New System.Drawing.Point(438, 5)
        Me.RemoveWorkerButton.Name = "RemoveWorkerButton"
        Me.RemoveWorkerButton.Size = New System.Drawing.Size(125, 27)
        Me.RemoveWorkerButton.TabIndex = 33
        Me.RemoveWorkerButton.Text = "Remove Worker"
        Me.RemoveWorkerButton.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.White
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(-1, 69)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(567, 167)
        Me.ListView1.TabIndex = 58
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 35000
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = -1
        Me.MenuItem5.Text = ""
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = -1
        Me.MenuItem3.Text = ""
        '
        'P_Menu
        '
        Me.P_Menu.BackColor = System.Drawing.Color.Gray
        Me.P_Menu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Menu.Controls.Add(Me.Button7)
        Me.P_Menu.Controls.Add(Me.Button6)
        Me.P_Menu.Controls.Add(Me.Button5)
        Me.P_Menu.Controls.Add(Me.Button4)
        Me.P_Menu.Controls.Add(Me.Button3)
        Me.P_Menu.ForeColor = System.Drawing.Color.White
        Me.P_Menu.Location = New System.Drawing.Point(6, 9)
        Me.P_Menu.Name = "P_Menu"
        Me.P_Menu.Size = New System.Drawing.Size(210, 406)
        Me.P_Menu.TabIndex = 62
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(3, 365)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(84, 28)
        Me.Button7.TabIndex = 63
        Me.Button7.Text = "Exit"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(3, 44)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(192, 30)
        Me.Button6.TabIndex = 62
        Me.Button6.Text = "Open Web Crawler Session"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(3, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(200, 30)
        Me.Button5.TabIndex = 61
        Me.Button5.Text = "Create Web Crawler Session"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(3, 209)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(155, 27)
        Me.Button4.TabIndex = 60
        Me.Button4.Text = "Search"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(3, 247)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(145, 27)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "Options"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'p_main
        '
        Me.p_main.BackColor = System.Drawing.Color.Black
        Me.p_main.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_main.Controls.Add(Me.ListView1)
        Me.p_main.Controls.Add(Me.PictureBox3)
        Me.p_main.Controls.Add(Me.p_WorkersDetails)
        Me.p_main.Controls.Add(Me.p_PageButtons)
        Me.p_main.ForeColor = System.Drawing.Color.Black
        Me.p_main.Location = New System.Drawing.Point(219, 9)
        Me.p_main.Name = "p_main"
        Me.p_main.Size = New System.Drawing.Size(571, 405)
        Me.p_main.TabIndex = 64
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = Global.selraro.My.Resources.Resources.OS
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(380, 66)
        Me.PictureBox3.TabIndex = 68
        Me.PictureBox3.TabStop = False
        '
        'p_WorkersDetails
        '
        Me.p_WorkersDetails.BackColor = System.Drawing.Color.Black
        Me.p_WorkersDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_WorkersDetails.Controls.Add(Me.Label3)
        Me.p_WorkersDetails.Controls.Add(Me.Details)
        Me.p_WorkersDetails.Controls.Add(Me.PictureBox2)
        Me.p_WorkersDetails.Controls.Add(Me.SelectedWorker)
        Me.p_WorkersDetails.Location = New System.Drawing.Point(0, 280)
        Me.p_WorkersDetails.Name = "p_WorkersDetails"
        Me.p_WorkersDetails.Size = New System.Drawing.Size(564, 118)
        Me.p_WorkersDetails.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(436, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "View Status of Worker #"
        '
        'Details
        '
        Me.Details.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Details.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Details.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Details.Location = New System.Drawing.Point(-1, 52)
        Me.Details.Name = "Details"
        Me.Details.Size = New System.Drawing.Size(566, 68)
        Me.Details.TabIndex = 60
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = Global.selraro.My.Resources.Resources.cS
        Me.PictureBox2.Location = New System.Drawing.Point(-2, -8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(380, 57)
        Me.PictureBox2.TabIndex = 70
        Me.PictureBox2.TabStop = False
        '
        'SelectedWorker
        '
        Me.SelectedWorker.BackColor = System.Drawing.Color.White
        Me.SelectedWorker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SelectedWorker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedWorker.ForeColor = System.Drawing.Color.Green
        Me.SelectedWorker.Location = New System.Drawing.Point(487, 27)
        Me.SelectedWorker.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.SelectedWorker.Name = "SelectedWorker"
        Me.SelectedWorker.Size = New System.Drawing.Size(72, 20)
        Me.SelectedWorker.TabIndex = 65
        Me.SelectedWorker.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SelectedWorker.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'P_Search
        '
        Me.P_Search.BackColor = System.Drawing.Color.Black
        Me.P_Search.Controls.Add(Me.p_SessionList)
        Me.P_Search.Controls.Add(Me.SearchResults)
        Me.P_Search.Controls.Add(Me.LinkLabel1)
        Me.P_Search.Controls.Add(Me.Label9)
        Me.P_Search.Controls.Add(Me.SearchWhat)
        Me.P_Search.Controls.Add(Me.ResCount)
        Me.P_Search.Controls.Add(Me.Button2)
        Me.P_Search.Controls.Add(Me.TextBox1)
        Me.P_Search.Controls.Add(Me.Label7)
        Me.P_Search.Controls.Add(Me.Label4)
        Me.P_Search.Controls.Add(Me.Button1)
        Me.P_Search.Controls.Add(Me.Label6)
        Me.P_Search.Location = New System.Drawing.Point(-5, -9)
        Me.P_Search.Name = "P_Search"
        Me.P_Search.Size = New System.Drawing.Size(790, 425)
        Me.P_Search.TabIndex = 68
        Me.P_Search.Visible = False
        '
        'p_SessionList
        '
        Me.p_SessionList.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.p_SessionList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.p_SessionList.Controls.Add(Me.DBlist)
        Me.p_SessionList.Controls.Add(Me.Label5)
        Me.p_SessionList.ForeColor = System.Drawing.Color.White
        Me.p_SessionList.Location = New System.Drawing.Point(72, 138)
        Me.p_SessionList.Name = "p_SessionList"
        Me.p_SessionList.Size = New System.Drawing.Size(361, 221)
        Me.p_SessionList.TabIndex = 103
        Me.p_SessionList.Visible = False
        '
        'DBlist
        '
        Me.DBlist.BackColor = System.Drawing.Color.Black
        Me.DBlist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DBlist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DBlist.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBlist.ForeColor = System.Drawing.Color.White
        Me.DBlist.ItemHeight = 19
        Me.DBlist.Location = New System.Drawing.Point(-1, 15)
        Me.DBlist.Name = "DBlist"
        Me.DBlist.Size = New System.Drawing.Size(361, 211)
        Me.DBlist.TabIndex = 59
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(-1, -1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(361, 18)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Select Web Crawler Session to Explore:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchResults
        '
        Me.SearchResults.BackColor = System.Drawing.Color.Black
        Me.SearchResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.SearchResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchResults.ForeColor = System.Drawing.Color.Gold
        Me.SearchResults.FullRowSelect = True
        Me.SearchResults.HideSelection = False
        Me.SearchResults.Location = New System.Drawing.Point(17, 66)
        Me.SearchResults.MultiSelect = False
        Me.SearchResults.Name = "SearchResults"
        Me.SearchResults.ShowItemToolTips = True
        Me.SearchResults.Size = New System.Drawing.Size(764, 251)
        Me.SearchResults.TabIndex = 100
        Me.SearchResults.UseCompatibleStateImageBehavior = False
        Me.SearchResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 664
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Black
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Blue
        Me.LinkLabel1.LinkColor = System.Drawing.Color.White
        Me.LinkLabel1.Location = New System.Drawing.Point(692, 15)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(93, 18)
        Me.LinkLabel1.TabIndex = 52
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "(Close Search)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(31, 368)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 22)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "Select Search Mode:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchWhat
        '
        Me.SearchWhat.BackColor = System.Drawing.Color.Black
        Me.SearchWhat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchWhat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchWhat.ForeColor = System.Drawing.Color.White
        Me.SearchWhat.FormattingEnabled = True
        Me.SearchWhat.Location = New System.Drawing.Point(31, 391)
        Me.SearchWhat.Name = "SearchWhat"
        Me.SearchWhat.Size = New System.Drawing.Size(150, 22)
        Me.SearchWhat.TabIndex = 109
        '
        'ResCount
        '
        Me.ResCount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResCount.ForeColor = System.Drawing.Color.Lime
        Me.ResCount.Location = New System.Drawing.Point(537, 323)
        Me.ResCount.Name = "ResCount"
        Me.ResCount.Size = New System.Drawing.Size(244, 18)
        Me.ResCount.TabIndex = 105
        Me.ResCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Black
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(31, 338)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(268, 27)
        Me.Button2.TabIndex = 102
        Me.Button2.Text = "[None Selected]"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(308, 381)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(392, 29)
        Me.TextBox1.TabIndex = 99
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.Font = New System.Drawing.Font("Impact", 20.25!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline) _
                        Or System.Drawing.FontStyle.Strikeout, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Image = Global.selraro.My.Resources.Resources.Search1
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(500, 89)
        Me.Label7.TabIndex = 108
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(28, 324)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "Look In:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(705, 380)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 29)
        Me.Button1.TabIndex = 101
        Me.Button1.Text = "Search"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(305, 362)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Look For:"
        '
        'CountList
        '
        Me.CountList.ImageStream = CType(resources.GetObject("CountList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.CountList.TransparentColor = System.Drawing.Color.Transparent
        Me.CountList.Images.SetKeyName(0, "")
        Me.CountList.Images.SetKeyName(1, "")
        Me.CountList.Images.SetKeyName(2, "")
        Me.CountList.Images.SetKeyName(3, "")
        Me.CountList.Images.SetKeyName(4, "")
        Me.CountList.Images.SetKeyName(5, "")
        Me.CountList.Images.SetKeyName(6, "")
        Me.CountList.Images.SetKeyName(7, "")
        Me.CountList.Images.SetKeyName(8, "")
        Me.CountList.Images.SetKeyName(9, "")
        Me.CountList.Images.SetKeyName(10, "")
        '
        'P_AS
        '
        Me.P_AS.BackColor = System.Drawing.Color.White
        Me.P_AS.Controls.Add(Me.LinkLabel2)
        Me.P_AS.Controls.Add(Me.p_Stats)
        Me.P_AS.Controls.Add(Me.LinkLabel3)
        Me.P_AS.Controls.Add(Me.Panel1)
        Me.P_AS.Controls.Add(Me.PictureBox1)
        Me.P_AS.Location = New System.Drawing.Point(-21, -17)
        Me.P_AS.Name = "P_AS"
        Me.P_AS.Size = New System.Drawing.Size(806, 430)
        Me.P_AS.TabIndex = 70
        Me.P_AS.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.White
        Me.LinkLabel2.Location = New System.Drawing.Point(772, 23)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(29, 13)
        Me.LinkLabel2.TabIndex = 62
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Hide"
        '
        'p_Stats
        '
        Me.p_Stats.BackColor = System.Drawing.Color.Black
        Me.p_Stats.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_Stats.Controls.Add(Me.RecordCount)
        Me.p_Stats.Controls.Add(Me.PPM)
        Me.p_Stats.Controls.Add(Me.Label2)
        Me.p_Stats.Controls.Add(Me.Label1)
        Me.p_Stats.Location = New System.Drawing.Point(178, 234)
        Me.p_Stats.Name = "p_Stats"
        Me.p_Stats.Size = New System.Drawing.Size(566, 56)
        Me.p_Stats.TabIndex = 61
        '
        'RecordCount
        '
        Me.RecordCount.BackColor = System.Drawing.Color.Black
        Me.RecordCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordCount.ForeColor = System.Drawing.Color.Lime
        Me.RecordCount.Location = New System.Drawing.Point(179, 10)
        Me.RecordCount.Name = "RecordCount"
        Me.RecordCount.Size = New System.Drawing.Size(374, 15)
        Me.RecordCount.TabIndex = 5
        Me.RecordCount.Text = "0"
        Me.RecordCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PPM
        '
        Me.PPM.BackColor = System.Drawing.Color.Black
        Me.PPM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PPM.ForeColor = System.Drawing.Color.Lime
        Me.PPM.Location = New System.Drawing.Point(179, 29)
        Me.PPM.Name = "PPM"
        Me.PPM.Size = New System.Drawing.Size(381, 18)
        Me.PPM.TabIndex = 5
        Me.PPM.Text = "0"
        Me.PPM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "System Wide Record Count:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(16, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Current Collection Rate:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.White
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Location = New System.Drawing.Point(612, 296)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(127, 13)
        Me.LinkLabel3.TabIndex = 1
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "http://www.crawlerhome.example/"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(19, 201)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(725, 30)
        Me.Panel1.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(339, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 15)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Elite Web Crawler"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Yellow
        Me.Label8.Location = New System.Drawing.Point(651, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 15)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Version 1.1"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Image = Global.selraro.My.Resources.Resources.logopic2
        Me.PictureBox1.Location = New System.Drawing.Point(453, 143)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(291, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ASTIMER
        '
        Me.ASTIMER.Interval = 1000
        '
        'p_MainDisplay
        '
        Me.p_MainDisplay.BackColor = System.Drawing.Color.Black
        Me.p_MainDisplay.Controls.Add(Me.P_Menu)
        Me.p_MainDisplay.Controls.Add(Me.p_main)
        Me.p_MainDisplay.Location = New System.Drawing.Point(-5, -5)
        Me.p_MainDisplay.Name = "p_MainDisplay"
        Me.p_MainDisplay.Size = New System.Drawing.Size(790, 417)
        Me.p_MainDisplay.TabIndex = 62
        '
        'DisplayForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(784, 412)
        Me.Controls.Add(Me.P_Search)
        Me.Controls.Add(Me.p_MainDisplay)
        Me.Controls.Add(Me.P_AS)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.Name = "DisplayForm"
        Me.Text = "Elite Web Crawler Beta"
        Me.p_PageButtons.ResumeLayout(False)
        Me.P_Menu.ResumeLayout(False)
        Me.p_main.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.p_WorkersDetails.ResumeLayout(False)
        Me.p_WorkersDetails.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectedWorker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_Search.ResumeLayout(False)
        Me.P_Search.PerformLayout()
        Me.p_SessionList.ResumeLayout(False)
        Me.P_AS.ResumeLayout(False)
        Me.P_AS.PerformLayout()
        Me.p_Stats.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.p_MainDisplay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents P_AS As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ASTIMER As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents p_Stats As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RecordCount As System.Windows.Forms.Label
    Friend WithEvents PPM As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Details As System.Windows.Forms.Label
    Friend WithEvents SessionDetails As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents p_MainDisplay As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SearchWhat As System.Windows.Forms.ComboBox
    Friend WithEvents SelectedWorker As System.Windows.Forms.NumericUpDown
    Friend WithEvents p_WorkersDetails As System.Windows.Forms.Panel
    Friend WithEvents AddWorkerButton As System.Windows.Forms.Button
    Friend WithEvents RemoveWorkerButton As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents p_PageButtons As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents P_Menu As System.Windows.Forms.Panel
    Friend WithEvents p_main As System.Windows.Forms.Panel
    Friend WithEvents P_Search As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents p_SessionList As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DBlist As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ResCount As System.Windows.Forms.Label
    Friend WithEvents SearchResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MouseWatch As System.Windows.Forms.Timer
    Friend WithEvents CountList As System.Windows.Forms.ImageList
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
