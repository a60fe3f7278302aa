' Drives a bouncing light-bar animation across eight controls, K1 to K8, while the form keeps
' itself above other windows. Each timer tick paints all eight in their off colors, lights the one
' indexed by Kit, then steps Kit toward the end named by Direction. The timer starts only once the
' form is shown.
Option Compare Text

Public Class Busy

    ''' <summary>
    ''' Index of the lit control, held between 1 and 8 by the direction flips at those two ends.
    ''' </summary>
    Dim Kit As Short = 1
    Dim Direction As String = "Right"
    Dim OffColor As System.Drawing.Color = Color.DarkGreen
    Dim OffColor1 As System.Drawing.Color = Color.DarkGreen
    Dim OnColor As System.Drawing.Color = Color.Green
    Dim OnColor1 As System.Drawing.Color = Color.Green


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        K1.BackColor = OffColor
        K2.BackColor = OffColor
        K3.BackColor = OffColor
        K4.BackColor = OffColor
        K5.BackColor = OffColor1
        K6.BackColor = OffColor1
        K7.BackColor = OffColor1
        K8.BackColor = OffColor1
        If Kit = 1 Then
            K1.BackColor = OnColor
            Direction = "Right"
        End If
        If Kit = 2 Then
            K2.BackColor = OnColor
        End If
        If Kit = 3 Then
            K3.BackColor = OnColor
        End If
        If Kit = 4 Then
            K4.BackColor = OnColor
        End If
        If Kit = 5 Then
            K5.BackColor = OnColor1
        End If
        If Kit = 6 Then
            K6.BackColor = OnColor1
        End If
        If Kit = 7 Then
            K7.BackColor = OnColor1
        End If
        If Kit = 8 Then
            K8.BackColor = OnColor1
            Direction = "Left"
        End If
        ' Trace: at Kit 8 Direction becomes Left, so controls 7, 6 down to 1 light next, where it
        ' turns Right again; Option Compare Text makes this string test case-insensitive.
        If Direction = "Right" Then
            Kit += 1
        Else : Kit -= 1
        End If
    End Sub

    Private Sub Busy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TopLevel = True
        TopMost = True
    End Sub

    Private Sub Busy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' TopMost is set again whenever the form loses focus.
        TopMost = True
    End Sub

    Private Sub Busy_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged

    End Sub

    Private Sub Busy_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Timer1.Start()
    End Sub
End Class
