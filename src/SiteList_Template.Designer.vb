<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteList_Template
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TemplateList = New System.Windows.Forms.ListBox
        Me.NewLink = New System.Windows.Forms.LinkLabel
        Me.ModifyLink = New System.Windows.Forms.LinkLabel
        Me.RemoveLink = New System.Windows.Forms.LinkLabel
        Me.OKButton = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 16)
        Me.Label1.Text = "Site List Templates:"
        '
        'TemplateList
        '
        Me.TemplateList.Location = New System.Drawing.Point(12, 28)
        Me.TemplateList.Name = "TemplateList"
        Me.TemplateList.Size = New System.Drawing.Size(260, 160)
        Me.TemplateList.TabIndex = 0
        '
        'NewLink
        '
        Me.NewLink.Location = New System.Drawing.Point(12, 194)
        Me.NewLink.Name = "NewLink"
        Me.NewLink.Size = New System.Drawing.Size(60, 16)
        Me.NewLink.TabIndex = 1
        Me.NewLink.TabStop = True
        Me.NewLink.Text = "New"
        '
        'ModifyLink
        '
        Me.ModifyLink.Location = New System.Drawing.Point(78, 194)
        Me.ModifyLink.Name = "ModifyLink"
        Me.ModifyLink.Size = New System.Drawing.Size(60, 16)
        Me.ModifyLink.TabIndex = 2
        Me.ModifyLink.TabStop = True
        Me.ModifyLink.Text = "Modify"
        '
        'RemoveLink
        '
        Me.RemoveLink.Location = New System.Drawing.Point(144, 194)
        Me.RemoveLink.Name = "RemoveLink"
        Me.RemoveLink.Size = New System.Drawing.Size(60, 16)
        Me.RemoveLink.TabIndex = 3
        Me.RemoveLink.TabStop = True
        Me.RemoveLink.Text = "Remove"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(116, 218)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "Use"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(197, 218)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        '
        'SiteList_Template
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(284, 253)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.RemoveLink)
        Me.Controls.Add(Me.ModifyLink)
        Me.Controls.Add(Me.NewLink)
        Me.Controls.Add(Me.TemplateList)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SiteList_Template"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Site List Templates"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TemplateList As System.Windows.Forms.ListBox
    Friend WithEvents NewLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ModifyLink As System.Windows.Forms.LinkLabel
    Friend WithEvents RemoveLink As System.Windows.Forms.LinkLabel
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
