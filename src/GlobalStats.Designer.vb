<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalStats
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
        Me.Rate = New System.Windows.Forms.Label
        Me.Records = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Rate
        '
        Me.Rate.Location = New System.Drawing.Point(12, 12)
        Me.Rate.Name = "Rate"
        Me.Rate.Size = New System.Drawing.Size(260, 20)
        '
        'Records
        '
        Me.Records.Location = New System.Drawing.Point(12, 40)
        Me.Records.Name = "Records"
        Me.Records.Size = New System.Drawing.Size(260, 20)
        '
        'GlobalStats
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(284, 72)
        Me.Controls.Add(Me.Records)
        Me.Controls.Add(Me.Rate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "GlobalStats"
        Me.Text = "Statistics"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Rate As System.Windows.Forms.Label
    Friend WithEvents Records As System.Windows.Forms.Label
End Class
