<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateSearchEngine
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents p_StepCaptions As System.Windows.Forms.Panel
    Friend WithEvents l_4 As System.Windows.Forms.Label
    Friend WithEvents l_1 As System.Windows.Forms.Label
    Friend WithEvents l_0 As System.Windows.Forms.Label
    Friend WithEvents PrevButton As System.Windows.Forms.Button
    Friend WithEvents PageCaption As System.Windows.Forms.Label
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents Caption As System.Windows.Forms.Label
    Friend WithEvents p_SelectSession As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents l_3 As System.Windows.Forms.Label
    Friend WithEvents l_2 As System.Windows.Forms.Label
    Friend WithEvents p_SelectEngineType As System.Windows.Forms.Panel
    Friend WithEvents SearchEngineType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents p_SelectOutPut As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents outputpath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents p_Welcome As System.Windows.Forms.Panel
    Friend WithEvents SEName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents p_Finish As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents CSESessionList As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.p_StepCaptions = New System.Windows.Forms.Panel()
        Me.l_3 = New System.Windows.Forms.Label()
        Me.l_2 = New System.Windows.Forms.Label()
        Me.l_4 = New System.Windows.Forms.Label()
        Me.l_1 = New System.Windows.Forms.Label()
        Me.l_0 = New System.Windows.Forms.Label()
        Me.p_SelectSession = New System.Windows.Forms.Panel()
        Me.CSESessionList = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PrevButton = New System.Windows.Forms.Button()
        Me.PageCaption = New System.Windows.Forms.Label()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.Caption = New System.Windows.Forms.Label()
        Me.p_SelectEngineType = New System.Windows.Forms.Panel()
        Me.SearchEngineType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.p_SelectOutPut = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.outputpath = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.p_Welcome = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SEName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.p_Finish = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.p_StepCaptions.SuspendLayout()
        Me.p_SelectSession.SuspendLayout()
        Me.p_SelectEngineType.SuspendLayout()
        Me.p_SelectOutPut.SuspendLayout()
        Me.p_Welcome.SuspendLayout()
        Me.p_Finish.SuspendLayout()
        Me.SuspendLayout()
        '
        'p_StepCaptions
        '
        Me.p_StepCaptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(28, Byte), Integer))
        Me.p_StepCaptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p_StepCaptions.Controls.Add(Me.l_3)
        Me.p_StepCaptions.Controls.Add(Me.l_2)
        Me.p_StepCaptions.Controls.Add(Me.l_4)
        Me.p_StepCaptions.Controls.Add(Me.l_1)
        Me.p_StepCaptions.Controls.Add(Me.l_0)
        Me.p_StepCaptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.p_StepCaptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.p_StepCaptions.Location = New System.Drawing.Point(0, 40)
        Me.p_StepCaptions.Name = "p_StepCaptions"
        Me.p_StepCaptions.Size = New System.Drawing.Size(560, 34)
        Me.p_StepCaptions.TabIndex = 40
        '
        'l_3
        '
        Me.l_3.BackColor = System.Drawing.Color.Transparent
        Me.l_3.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_3.ForeColor = System.Drawing.Color.White
        Me.l_3.Location = New System.Drawing.Point(224, 0)
        Me.l_3.Name = "l_3"
        Me.l_3.Size = New System.Drawing.Size(80, 32)
        Me.l_3.TabIndex = 58
        Me.l_3.Text = "Output"
        Me.l_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_2
        '
        Me.l_2.BackColor = System.Drawing.Color.Transparent
        Me.l_2.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_2.ForeColor = System.Drawing.Color.White
        Me.l_2.Location = New System.Drawing.Point(144, 0)
        Me.l_2.Name = "l_2"
        Me.l_2.Size = New System.Drawing.Size(80, 32)
        Me.l_2.TabIndex = 57
        Me.l_2.Text = "Engine Type"
        Me.l_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_4
        '
        Me.l_4.BackColor = System.Drawing.Color.Transparent
        Me.l_4.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_4.ForeColor = System.Drawing.Color.White
        Me.l_4.Location = New System.Drawing.Point(304, 0)
        Me.l_4.Name = "l_4"
        Me.l_4.Size = New System.Drawing.Size(72, 32)
        Me.l_4.TabIndex = 56
        Me.l_4.Text = "Finished"
        Me.l_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_1
        '
        Me.l_1.BackColor = System.Drawing.Color.Transparent
        Me.l_1.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_1.ForeColor = System.Drawing.Color.White
        Me.l_1.Location = New System.Drawing.Point(72, 0)
        Me.l_1.Name = "l_1"
        Me.l_1.Size = New System.Drawing.Size(72, 32)
        Me.l_1.TabIndex = 51
        Me.l_1.Text = "Session"
        Me.l_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l_0
        '
        Me.l_0.BackColor = System.Drawing.Color.Transparent
        Me.l_0.Font = New System.Drawing.Font("Arial", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_0.ForeColor = System.Drawing.Color.White
        Me.l_0.Location = New System.Drawing.Point(8, 0)
        Me.l_0.Name = "l_0"
        Me.l_0.Size = New System.Drawing.Size(60, 32)
        Me.l_0.TabIndex = 50
        Me.l_0.Text = "Welcome"
        Me.l_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'p_SelectSession
        '
        Me.p_SelectSession.BackColor = System.Drawing.Color.White
        Me.p_SelectSession.Controls.Add(Me.CSESessionList)
        Me.p_SelectSession.Controls.Add(Me.Label6)
        Me.p_SelectSession.Location = New System.Drawing.Point(0, 128)
        Me.p_SelectSession.Name = "p_SelectSession"
        Me.p_SelectSession.Size = New System.Drawing.Size(560, 288)
        Me.p_SelectSession.TabIndex = 24
        '
        'CSESessionList
        '
        Me.CSESessionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CSESessionList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSESessionList.Items.AddRange(New Object() {"ASP", "ASP.NET", "Windows Client"})
        Me.CSESessionList.Location = New System.Drawing.Point(156, 142)
        Me.CSESessionList.Name = "CSESessionList"
        Me.CSESessionList.Size = New System.Drawing.Size(252, 24)
        Me.CSESessionList.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(156, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(236, 20)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Select Web Crawler Session:"
        '
        'PrevButton
        '
        Me.PrevButton.BackColor = System.Drawing.Color.White
        Me.PrevButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrevButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrevButton.ForeColor = System.Drawing.Color.Black
        Me.PrevButton.Location = New System.Drawing.Point(360, 432)
        Me.PrevButton.Name = "PrevButton"
        Me.PrevButton.Size = New System.Drawing.Size(86, 24)
        Me.PrevButton.TabIndex = 39
        Me.PrevButton.Text = "Previous"
        Me.PrevButton.UseVisualStyleBackColor = False
        '
        'PageCaption
        '
        Me.PageCaption.BackColor = System.Drawing.Color.White
        Me.PageCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PageCaption.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageCaption.ForeColor = System.Drawing.Color.MediumBlue
        Me.PageCaption.Location = New System.Drawing.Point(0, 72)
        Me.PageCaption.Name = "PageCaption"
        Me.PageCaption.Size = New System.Drawing.Size(560, 56)
        Me.PageCaption.TabIndex = 37
        Me.PageCaption.Text = "This wizard will help you create a new search engine.  First, name this search eng" & _
            "ine and then click the ""Next"" button when you are ready to continue."
        Me.PageCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NextButton
        '
        Me.NextButton.BackColor = System.Drawing.Color.White
        Me.NextButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NextButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.ForeColor = System.Drawing.Color.Black
        Me.NextButton.Location = New System.Drawing.Point(456, 432)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(86, 24)
        Me.NextButton.TabIndex = 38
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = False
        '
        'Caption
        '
        Me.Caption.BackColor = System.Drawing.Color.Black
        Me.Caption.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption.ForeColor = System.Drawing.Color.White
        Me.Caption.Location = New System.Drawing.Point(0, 0)
        Me.Caption.Name = "Caption"
        Me.Caption.Size = New System.Drawing.Size(560, 40)
        Me.Caption.TabIndex = 35
        Me.Caption.Text = "Create New Search Engine"
        Me.Caption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'p_SelectEngineType
        '
        Me.p_SelectEngineType.BackColor = System.Drawing.Color.White
        Me.p_SelectEngineType.Controls.Add(Me.SearchEngineType)
        Me.p_SelectEngineType.Controls.Add(Me.Label1)
        Me.p_SelectEngineType.Location = New System.Drawing.Point(0, 128)
        Me.p_SelectEngineType.Name = "p_SelectEngineType"
        Me.p_SelectEngineType.Size = New System.Drawing.Size(560, 288)
        Me.p_SelectEngineType.TabIndex = 41
        '
        'SearchEngineType
        '
        Me.SearchEngineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchEngineType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchEngineType.Items.AddRange(New Object() {"ASP", "ASP.NET", "Windows Client"})
        Me.SearchEngineType.Location = New System.Drawing.Point(156, 142)
        Me.SearchEngineType.Name = "SearchEngineType"
        Me.SearchEngineType.Size = New System.Drawing.Size(252, 24)
        Me.SearchEngineType.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(156, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 24)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Select Search Engine Type"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(240, 432)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 24)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'p_SelectOutPut
        '
        Me.p_SelectOutPut.BackColor = System.Drawing.Color.White
        Me.p_SelectOutPut.Controls.Add(Me.LinkLabel1)
        Me.p_SelectOutPut.Controls.Add(Me.outputpath)
        Me.p_SelectOutPut.Controls.Add(Me.Label2)
        Me.p_SelectOutPut.Location = New System.Drawing.Point(0, 128)
        Me.p_SelectOutPut.Name = "p_SelectOutPut"
        Me.p_SelectOutPut.Size = New System.Drawing.Size(560, 288)
        Me.p_SelectOutPut.TabIndex = 43
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(424, 150)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(42, 13)
        Me.LinkLabel1.TabIndex = 40
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Browse"
        '
        'outputpath
        '
        Me.outputpath.Location = New System.Drawing.Point(140, 146)
        Me.outputpath.Name = "outputpath"
        Me.outputpath.Size = New System.Drawing.Size(280, 20)
        Me.outputpath.TabIndex = 39
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(140, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(236, 20)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Specify Output Directory"
        '
        'p_Welcome
        '
        Me.p_Welcome.BackColor = System.Drawing.Color.White
        Me.p_Welcome.Controls.Add(Me.Label4)
        Me.p_Welcome.Controls.Add(Me.SEName)
        Me.p_Welcome.Controls.Add(Me.Label3)
        Me.p_Welcome.Location = New System.Drawing.Point(0, 128)
        Me.p_Welcome.Name = "p_Welcome"
        Me.p_Welcome.Size = New System.Drawing.Size(560, 288)
        Me.p_Welcome.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(188, 52)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Welcome"
        '
        'SEName
        '
        Me.SEName.Location = New System.Drawing.Point(140, 144)
        Me.SEName.Name = "SEName"
        Me.SEName.Size = New System.Drawing.Size(280, 20)
        Me.SEName.TabIndex = 39
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(140, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(236, 20)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Search Engine Name:"
        '
        'p_Finish
        '
        Me.p_Finish.BackColor = System.Drawing.Color.White
        Me.p_Finish.Controls.Add(Me.RichTextBox1)
        Me.p_Finish.Controls.Add(Me.Label5)
        Me.p_Finish.Location = New System.Drawing.Point(1, 128)
        Me.p_Finish.Name = "p_Finish"
        Me.p_Finish.Size = New System.Drawing.Size(560, 288)
        Me.p_Finish.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 52)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Finish"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(84, 76)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(392, 164)
        Me.RichTextBox1.TabIndex = 41
        Me.RichTextBox1.Text = ""
        '
        'CreateSearchEngine
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(559, 465)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PrevButton)
        Me.Controls.Add(Me.PageCaption)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.Caption)
        Me.Controls.Add(Me.p_StepCaptions)
        Me.Controls.Add(Me.p_SelectEngineType)
        Me.Controls.Add(Me.p_SelectSession)
        Me.Controls.Add(Me.p_Welcome)
        Me.Controls.Add(Me.p_SelectOutPut)
        Me.Controls.Add(Me.p_Finish)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "CreateSearchEngine"
        Me.p_StepCaptions.ResumeLayout(False)
        Me.p_SelectSession.ResumeLayout(False)
        Me.p_SelectEngineType.ResumeLayout(False)
        Me.p_SelectOutPut.ResumeLayout(False)
        Me.p_SelectOutPut.PerformLayout()
        Me.p_Welcome.ResumeLayout(False)
        Me.p_Welcome.PerformLayout()
        Me.p_Finish.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
