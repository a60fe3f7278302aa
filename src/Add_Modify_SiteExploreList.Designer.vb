Option Compare Text

Partial Class Add_Modify_SiteExploreList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.PageRestrictedOptions = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.SiteList = New System.Windows.Forms.ListBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.WebsiteURL = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TemplateName = New System.Windows.Forms.TextBox
        Me.PageCaption = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.PageRestrictedOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PageRestrictedOptions
        '
        Me.PageRestrictedOptions.BackColor = System.Drawing.Color.Black
        Me.PageRestrictedOptions.Controls.Add(Me.GroupBox1)
        Me.PageRestrictedOptions.Controls.Add(Me.Label1)
        Me.PageRestrictedOptions.Controls.Add(Me.TemplateName)
        Me.PageRestrictedOptions.Location = New System.Drawing.Point(73, 126)
        Me.PageRestrictedOptions.Name = "PageRestrictedOptions"
        Me.PageRestrictedOptions.Size = New System.Drawing.Size(516, 271)
        Me.PageRestrictedOptions.TabIndex = 38
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel13)
        Me.GroupBox1.Controls.Add(Me.SiteList)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.LinkLabel5)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.WebsiteURL)
        Me.GroupBox1.Location = New System.Drawing.Point(35, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(461, 197)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Site List"
        '
        'LinkLabel13
        '
        Me.LinkLabel13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel13.LinkColor = System.Drawing.Color.Yellow
        Me.LinkLabel13.Location = New System.Drawing.Point(344, 176)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(98, 18)
        Me.LinkLabel13.TabIndex = 5
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "Remove Selected"
        Me.LinkLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SiteList
        '
        Me.SiteList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SiteList.Location = New System.Drawing.Point(33, 91)
        Me.SiteList.Name = "SiteList"
        Me.SiteList.Size = New System.Drawing.Size(409, 82)
        Me.SiteList.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(30, 74)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(130, 14)
        Me.Label32.TabIndex = 38
        Me.Label32.Text = "Web Site List:"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Yellow
        Me.LinkLabel5.Location = New System.Drawing.Point(335, 38)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(40, 14)
        Me.LinkLabel5.TabIndex = 3
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Add"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 14)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Web Site Address:"
        '
        'WebsiteURL
        '
        Me.WebsiteURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteURL.Location = New System.Drawing.Point(16, 32)
        Me.WebsiteURL.Name = "WebsiteURL"
        Me.WebsiteURL.Size = New System.Drawing.Size(296, 20)
        Me.WebsiteURL.TabIndex = 2
        Me.WebsiteURL.Text = "http://"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 14)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Site List Name:"
        '
        'TemplateName
        '
        Me.TemplateName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateName.Location = New System.Drawing.Point(23, 35)
        Me.TemplateName.Name = "TemplateName"
        Me.TemplateName.Size = New System.Drawing.Size(307, 20)
        Me.TemplateName.TabIndex = 1
        '
        'PageCaption
        '
        Me.PageCaption.BackColor = System.Drawing.Color.Black
        Me.PageCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PageCaption.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageCaption.ForeColor = System.Drawing.Color.White
        Me.PageCaption.Location = New System.Drawing.Point(31, 48)
        Me.PageCaption.Name = "PageCaption"
        Me.PageCaption.Size = New System.Drawing.Size(590, 56)
        Me.PageCaption.TabIndex = 42
        Me.PageCaption.Text = "First name the site list, then enter the URL of the website you wish to add to th" & _
            "e list and click add. You may add as many as you want. Click Ok when you are fin" & _
            "ished."
        Me.PageCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 25)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Create Site List"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(396, 429)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 30)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Cancel"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(549, 429)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 30)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Add_Modify_SiteExploreList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(658, 473)
        Me.Controls.Add(Me.PageCaption)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.PageRestrictedOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Add_Modify_SiteExploreList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.PageRestrictedOptions.ResumeLayout(False)
        Me.PageRestrictedOptions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PageRestrictedOptions As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SiteList As System.Windows.Forms.ListBox
    Friend WithEvents WebsiteURL As System.Windows.Forms.TextBox
    Friend WithEvents TemplateName As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PageCaption As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
