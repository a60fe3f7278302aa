Option Compare Text

''' <summary>
''' Shown by Main while the program starts; sets IsDone by itself once its timer runs out.
''' </summary>
Public Class Splash
    Public IsDone As Boolean = False

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppTitle.Text = My.Application.Info.Title
        Version.Text = "Version " & My.Application.Info.Version.ToString
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        IsDone = True
    End Sub
End Class
