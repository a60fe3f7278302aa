' A backdrop form that covers the primary screen's working area and is pushed behind other windows
' on every Timer1 tick, starting at Load.
Option Compare Text

Public Class Background
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.SendToBack()
    End Sub
    Private Sub Background_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Start()
    End Sub
    Private Sub Background_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Resizing always snaps the form back to the origin and the working area's extent.
        Me.Left = 0
        Me.Top = 0
        Me.Width = Screen.PrimaryScreen.WorkingArea.Right
        Me.Height = Screen.PrimaryScreen.WorkingArea.Bottom
    End Sub
End Class
