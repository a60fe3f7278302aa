<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Busy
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
        Me.components = New System.ComponentModel.Container
        Me.K1 = New System.Windows.Forms.Panel
        Me.Caption = New System.Windows.Forms.Label
        Me.K2 = New System.Windows.Forms.Panel
        Me.K3 = New System.Windows.Forms.Panel
        Me.K4 = New System.Windows.Forms.Panel
        Me.K5 = New System.Windows.Forms.Panel
        Me.K6 = New System.Windows.Forms.Panel
        Me.K7 = New System.Windows.Forms.Panel
        Me.K8 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'K1
        '
        Me.K1.BackColor = System.Drawing.Color.Green
        Me.K1.ForeColor = System.Drawing.Color.Green
        Me.K1.Location = New System.Drawing.Point(32, 26)
        Me.K1.Name = "K1"
        Me.K1.Size = New System.Drawing.Size(32, 16)
        Me.K1.TabIndex = 0
        '
        'Caption
        '
        Me.Caption.BackColor = System.Drawing.Color.Black
        Me.Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption.ForeColor = System.Drawing.Color.White
        Me.Caption.Location = New System.Drawing.Point(15, 57)
        Me.Caption.Name = "Caption"
        Me.Caption.Size = New System.Drawing.Size(346, 57)
        Me.Caption.TabIndex = 19
        Me.Caption.Text = "Shutting Down Crawler"
        Me.Caption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'K2
        '
        Me.K2.BackColor = System.Drawing.Color.Green
        Me.K2.ForeColor = System.Drawing.Color.Green
        Me.K2.Location = New System.Drawing.Point(72, 26)
        Me.K2.Name = "K2"
        Me.K2.Size = New System.Drawing.Size(32, 16)
        Me.K2.TabIndex = 20
        '
        'K3
        '
        Me.K3.BackColor = System.Drawing.Color.Green
        Me.K3.ForeColor = System.Drawing.Color.Green
        Me.K3.Location = New System.Drawing.Point(112, 26)
        Me.K3.Name = "K3"
        Me.K3.Size = New System.Drawing.Size(32, 16)
        Me.K3.TabIndex = 21
        '
        'K4
        '
        Me.K4.BackColor = System.Drawing.Color.Green
        Me.K4.ForeColor = System.Drawing.Color.Green
        Me.K4.Location = New System.Drawing.Point(152, 26)
        Me.K4.Name = "K4"
        Me.K4.Size = New System.Drawing.Size(32, 16)
        Me.K4.TabIndex = 22
        '
        'K5
        '
        Me.K5.BackColor = System.Drawing.Color.Green
        Me.K5.ForeColor = System.Drawing.Color.Green
        Me.K5.Location = New System.Drawing.Point(192, 26)
        Me.K5.Name = "K5"
        Me.K5.Size = New System.Drawing.Size(32, 16)
        Me.K5.TabIndex = 23
        '
        'K6
        '
        Me.K6.BackColor = System.Drawing.Color.Green
        Me.K6.ForeColor = System.Drawing.Color.Green
        Me.K6.Location = New System.Drawing.Point(232, 26)
        Me.K6.Name = "K6"
        Me.K6.Size = New System.Drawing.Size(32, 16)
        Me.K6.TabIndex = 24
        '
        'K7
        '
        Me.K7.BackColor = System.Drawing.Color.Green
        Me.K7.ForeColor = System.Drawing.Color.Green
        Me.K7.Location = New System.Drawing.Point(272, 26)
        Me.K7.Name = "K7"
        Me.K7.Size = New System.Drawing.Size(32, 16)
        Me.K7.TabIndex = 25
        '
        'K8
        '
        Me.K8.BackColor = System.Drawing.Color.Green
        Me.K8.ForeColor = System.Drawing.Color.Green
        Me.K8.Location = New System.Drawing.Point(312, 26)
        Me.K8.Name = "K8"
        Me.K8.Size = New System.Drawing.Size(32, 16)
        Me.K8.TabIndex = 26
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Busy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(377, 123)
        Me.ControlBox = False
        Me.Controls.Add(Me.K8)
        Me.Controls.Add(Me.K7)
        Me.Controls.Add(Me.K6)
        Me.Controls.Add(Me.K5)
        Me.Controls.Add(Me.K4)
        Me.Controls.Add(Me.K3)
        Me.Controls.Add(Me.K2)
        Me.Controls.Add(Me.Caption)
        Me.Controls.Add(Me.K1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Busy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents K1 As System.Windows.Forms.Panel
    Friend WithEvents K2 As System.Windows.Forms.Panel
    Friend WithEvents K3 As System.Windows.Forms.Panel
    Friend WithEvents K4 As System.Windows.Forms.Panel
    Friend WithEvents K5 As System.Windows.Forms.Panel
    Friend WithEvents K6 As System.Windows.Forms.Panel
    Friend WithEvents K7 As System.Windows.Forms.Panel
    Friend WithEvents K8 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Caption As System.Windows.Forms.Label
End Class
