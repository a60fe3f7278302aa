Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub StartPassesTheEvaluationCheckLoadsOptionsAndBanListAndBuildsTheMainWindow()
        TestData.Reset()
        Dim F_Splash As New Splash
        F_Splash.Show()
        ' WaitFor pumps window messages while it polls, so the shown splash can run its checks;
        ' the splash must report IsDone within 10 seconds.
        Assert.True(TestData.WaitFor(Function() F_Splash.IsDone, 10))
        F_Splash.Close()
        Assert.InRange(GetEvalDays(), 1, 15)
        ' Reset loaded the options and then set ThreadTimeoutInterval to 0, so loading again
        ' brings back 750 from the SleepTime element Reset wrote.
        COptions.LoadOptions()
        Assert.Equal("href", COptions.LinkFilter("a"))
        Assert.Equal(750, COptions.ThreadTimeoutInterval)
        Assert.Equal(29000, COptions.InternetResourceTimeout)
        Assert.Equal(Threading.ThreadPriority.Normal, COptions.ThreadPriority)
        Tools.LoadBanList()
        ' Reset wrote an empty BanList element.
        Assert.Equal(0, GBanlist.Count)

        Dim F As New DisplayForm
        Assert.Equal(11, F.CountList.Images.Count)
        Assert.NotNull(F.PictureBox1.Image)
        F.Dispose()
    End Sub
End Class
