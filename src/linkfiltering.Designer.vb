<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class linkfiltering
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
        Me.Filters = New System.Windows.Forms.ListView
        Me.TagName = New System.Windows.Forms.TextBox
        Me.AttributeName = New System.Windows.Forms.TextBox
        Me.AddLink = New System.Windows.Forms.LinkLabel
        Me.RemoveLink = New System.Windows.Forms.LinkLabel
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Filters
        '
        Me.Filters.FullRowSelect = True
        Me.Filters.Location = New System.Drawing.Point(12, 12)
        Me.Filters.MultiSelect = False
        Me.Filters.Name = "Filters"
        Me.Filters.Size = New System.Drawing.Size(260, 170)
        Me.Filters.TabIndex = 0
        Me.Filters.View = System.Windows.Forms.View.Details
        '
        'TagName
        '
        Me.TagName.Location = New System.Drawing.Point(12, 190)
        Me.TagName.Name = "TagName"
        Me.TagName.Size = New System.Drawing.Size(80, 20)
        Me.TagName.TabIndex = 1
        '
        'AttributeName
        '
        Me.AttributeName.Location = New System.Drawing.Point(98, 190)
        Me.AttributeName.Name = "AttributeName"
        Me.AttributeName.Size = New System.Drawing.Size(80, 20)
        Me.AttributeName.TabIndex = 2
        '
        'AddLink
        '
        Me.AddLink.Location = New System.Drawing.Point(184, 193)
        Me.AddLink.Name = "AddLink"
        Me.AddLink.Size = New System.Drawing.Size(34, 16)
        Me.AddLink.TabIndex = 3
        Me.AddLink.TabStop = True
        Me.AddLink.Text = "Add"
        '
        'RemoveLink
        '
        Me.RemoveLink.Location = New System.Drawing.Point(222, 193)
        Me.RemoveLink.Name = "RemoveLink"
        Me.RemoveLink.Size = New System.Drawing.Size(50, 16)
        Me.RemoveLink.TabIndex = 4
        Me.RemoveLink.TabStop = True
        Me.RemoveLink.Text = "Remove"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(197, 220)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "OK"
        '
        'linkfiltering
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(284, 255)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.RemoveLink)
        Me.Controls.Add(Me.AddLink)
        Me.Controls.Add(Me.AttributeName)
        Me.Controls.Add(Me.TagName)
        Me.Controls.Add(Me.Filters)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "linkfiltering"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Link Filtering"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Filters As System.Windows.Forms.ListView
    Friend WithEvents TagName As System.Windows.Forms.TextBox
    Friend WithEvents AttributeName As System.Windows.Forms.TextBox
    Friend WithEvents AddLink As System.Windows.Forms.LinkLabel
    Friend WithEvents RemoveLink As System.Windows.Forms.LinkLabel
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
