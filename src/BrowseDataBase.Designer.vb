<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrowseDataBase
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrowseDataBase))
    Me.TextBox1 = New System.Windows.Forms.TextBox
    Me.SearchResults = New System.Windows.Forms.ListView
    Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
    Me.DBlist = New System.Windows.Forms.ListBox
    Me.CountList = New System.Windows.Forms.ImageList(Me.components)
    Me.Button1 = New System.Windows.Forms.Button
    Me.Button2 = New System.Windows.Forms.Button
    Me.p_SessionList = New System.Windows.Forms.Panel
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.MouseWatch = New System.Windows.Forms.Timer(Me.components)
    Me.ResCount = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.p_SessionList.SuspendLayout()
    Me.SuspendLayout()
    '
    'TextBox1
    '
    Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TextBox1.Location = New System.Drawing.Point(159, 49)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(373, 29)
    Me.TextBox1.TabIndex = 1
    '
    'SearchResults
    '
    Me.SearchResults.BackColor = System.Drawing.Color.Black
    Me.SearchResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.SearchResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
    Me.SearchResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SearchResults.ForeColor = System.Drawing.Color.Yellow
    Me.SearchResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
    Me.SearchResults.Location = New System.Drawing.Point(39, 178)
    Me.SearchResults.Name = "SearchResults"
    Me.SearchResults.Size = New System.Drawing.Size(696, 355)
    Me.SearchResults.TabIndex = 58
    Me.SearchResults.UseCompatibleStateImageBehavior = False
    Me.SearchResults.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = ""
    Me.ColumnHeader1.Width = 664
    '
    'DBlist
    '
    Me.DBlist.BackColor = System.Drawing.Color.Black
    Me.DBlist.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DBlist.Cursor = System.Windows.Forms.Cursors.Hand
    Me.DBlist.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DBlist.ForeColor = System.Drawing.Color.White
    Me.DBlist.ItemHeight = 19
    Me.DBlist.Location = New System.Drawing.Point(-1, 18)
    Me.DBlist.Name = "DBlist"
    Me.DBlist.Size = New System.Drawing.Size(340, 209)
    Me.DBlist.TabIndex = 59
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
    'Button1
    '
    Me.Button1.BackColor = System.Drawing.Color.White
    Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button1.ForeColor = System.Drawing.Color.Black
    Me.Button1.Location = New System.Drawing.Point(547, 49)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(78, 29)
    Me.Button1.TabIndex = 62
    Me.Button1.Text = "Search"
    Me.Button1.UseVisualStyleBackColor = False
    '
    'Button2
    '
    Me.Button2.BackColor = System.Drawing.Color.Black
    Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button2.ForeColor = System.Drawing.Color.White
    Me.Button2.Location = New System.Drawing.Point(284, 99)
    Me.Button2.Name = "Button2"
    Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Button2.Size = New System.Drawing.Size(216, 29)
    Me.Button2.TabIndex = 92
    Me.Button2.Text = "[None Selected]"
    Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Button2.UseVisualStyleBackColor = False
    '
    'p_SessionList
    '
    Me.p_SessionList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.p_SessionList.Controls.Add(Me.Label1)
    Me.p_SessionList.Controls.Add(Me.DBlist)
    Me.p_SessionList.Location = New System.Drawing.Point(220, 115)
    Me.p_SessionList.Name = "p_SessionList"
    Me.p_SessionList.Size = New System.Drawing.Size(344, 228)
    Me.p_SessionList.TabIndex = 93
    Me.p_SessionList.Visible = False
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Black
    Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.White
    Me.Label1.Location = New System.Drawing.Point(-1, -1)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(344, 16)
    Me.Label1.TabIndex = 60
    Me.Label1.Text = "Select Web Crawler Session to Explore:"
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Yellow
    Me.Label3.Location = New System.Drawing.Point(159, 30)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(64, 16)
    Me.Label3.TabIndex = 95
    Me.Label3.Text = "Look For:"
    '
    'MouseWatch
    '
    '
    'ResCount
    '
    Me.ResCount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ResCount.ForeColor = System.Drawing.Color.Navy
    Me.ResCount.Location = New System.Drawing.Point(170, 550)
    Me.ResCount.Name = "ResCount"
    Me.ResCount.Size = New System.Drawing.Size(612, 18)
    Me.ResCount.TabIndex = 96
    '
    'Label4
    '
    Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Yellow
    Me.Label4.Location = New System.Drawing.Point(284, 80)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(56, 16)
    Me.Label4.TabIndex = 97
    Me.Label4.Text = "Look In:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 512.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.White
    Me.Label2.Location = New System.Drawing.Point(-514, -118)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(3176, 773)
    Me.Label2.TabIndex = 98
    Me.Label2.Text = "SEARCH"
    '
    'BrowseDataBase
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.Black
    Me.ClientSize = New System.Drawing.Size(785, 577)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.p_SessionList)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.ResCount)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.SearchResults)
    Me.Controls.Add(Me.Label2)
    Me.ForeColor = System.Drawing.Color.Black
    Me.Name = "BrowseDataBase"
    Me.ShowInTaskbar = False
    Me.Text = "Browse Collected Data"
    Me.p_SessionList.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents SearchResults As System.Windows.Forms.ListView
  Friend WithEvents DBlist As System.Windows.Forms.ListBox
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

  Friend WithEvents CountList As System.Windows.Forms.ImageList
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents p_SessionList As System.Windows.Forms.Panel
  Friend WithEvents ResCount As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents MouseWatch As System.Windows.Forms.Timer
End Class
