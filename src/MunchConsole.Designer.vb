Partial Class MunchConsole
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents CommandLine As System.Windows.Forms.TextBox
    Friend WithEvents ConsoleText As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CommandLine = New System.Windows.Forms.TextBox
        Me.ConsoleText = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CommandLine
        '
        Me.CommandLine.Location = New System.Drawing.Point(0, 232)
        Me.CommandLine.Name = "CommandLine"
        Me.CommandLine.Size = New System.Drawing.Size(552, 20)
        Me.CommandLine.TabIndex = 0
        Me.CommandLine.Text = ""
        '
        'ConsoleText
        '
        Me.ConsoleText.Location = New System.Drawing.Point(0, 0)
        Me.ConsoleText.Multiline = True
        Me.ConsoleText.Name = "ConsoleText"
        Me.ConsoleText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ConsoleText.Size = New System.Drawing.Size(552, 224)
        Me.ConsoleText.TabIndex = 1
        Me.ConsoleText.Text = ""
        '
        'MunchConsole
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(552, 254)
        Me.Controls.Add(Me.ConsoleText)
        Me.Controls.Add(Me.CommandLine)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MunchConsole"
        Me.Text = "  Munchomatic Console"
        Me.ResumeLayout(False)

    End Sub

End Class
