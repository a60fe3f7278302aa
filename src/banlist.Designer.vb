<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class banlist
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
        Me.BanEntries = New System.Windows.Forms.ListBox
        Me.NewEntry = New System.Windows.Forms.TextBox
        Me.AddLink = New System.Windows.Forms.LinkLabel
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
        Me.Label1.Text = "Addresses containing these are never explored:"
        '
        'BanEntries
        '
        Me.BanEntries.Location = New System.Drawing.Point(12, 28)
        Me.BanEntries.Name = "BanEntries"
        Me.BanEntries.Size = New System.Drawing.Size(260, 160)
        Me.BanEntries.TabIndex = 0
        '
        'NewEntry
        '
        Me.NewEntry.Location = New System.Drawing.Point(12, 194)
        Me.NewEntry.Name = "NewEntry"
        Me.NewEntry.Size = New System.Drawing.Size(160, 20)
        Me.NewEntry.TabIndex = 1
        '
        'AddLink
        '
        Me.AddLink.Location = New System.Drawing.Point(178, 197)
        Me.AddLink.Name = "AddLink"
        Me.AddLink.Size = New System.Drawing.Size(40, 16)
        Me.AddLink.TabIndex = 2
        Me.AddLink.TabStop = True
        Me.AddLink.Text = "Add"
        '
        'RemoveLink
        '
        Me.RemoveLink.Location = New System.Drawing.Point(222, 197)
        Me.RemoveLink.Name = "RemoveLink"
        Me.RemoveLink.Size = New System.Drawing.Size(50, 16)
        Me.RemoveLink.TabIndex = 3
        Me.RemoveLink.TabStop = True
        Me.RemoveLink.Text = "Remove"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(116, 222)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(197, 222)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        '
        'banlist
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(284, 257)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.RemoveLink)
        Me.Controls.Add(Me.AddLink)
        Me.Controls.Add(Me.NewEntry)
        Me.Controls.Add(Me.BanEntries)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "banlist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ban List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BanEntries As System.Windows.Forms.ListBox
    Friend WithEvents NewEntry As System.Windows.Forms.TextBox
    Friend WithEvents AddLink As System.Windows.Forms.LinkLabel
    Friend WithEvents RemoveLink As System.Windows.Forms.LinkLabel
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
