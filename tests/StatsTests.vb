''' <summary>
''' Checks the session bookkeeping kept in the shared stats object and open-session collection.
''' Starting a session that is already open adds a worker to it, and EndSession clears its instance
''' count and counters. UpdateStats rebuilds a ListView with one row per open session and drops rows
''' for sessions that are not open. Each test calls TestData.Reset first because OpenInstances,
''' GStats and the hit tables are shared module state.
''' </summary>
Public Class StatsTests
    <Fact>
    Public Sub StartRunsOneMoreWorkerAndEndSessionForgetsTheSession()
        TestData.Reset()
        TestData.SaveSession("Idle")
        OpenInstances.Start("Idle")
        OpenInstances.Start("Idle")
        ' CrawlerCount stays at 0 after two Starts: the second call added a worker to the open
        ' session rather than opening another.
        Assert.Equal(CShort(0), OpenInstances.CrawlerCount)
        Assert.Equal(CShort(2), OpenInstances.OpenSessions(0).Workers)
        ' With nothing queued each worker reports Done and stops by itself.
        Assert.True(TestData.WaitFor(Function() OpenInstances.OpenSessions(0).WebCrawlers(0).WebCrawler.Finished AndAlso OpenInstances.OpenSessions(0).WebCrawlers(1).WebCrawler.Finished))
        Assert.Equal("Done", OpenInstances.GetStatus("Idle", 1))
        Assert.Equal(2, SessionInstanceCount("Idle"))

        GStats.EndSession("Idle")
        Assert.Equal(CShort(-1), OpenInstances.CrawlerCount)
        Assert.False(SessionInstanceCount.Contains("Idle"))
        Assert.Empty(GStats.SessionPageCount.Keys)
        Assert.False(GStats.DiscardCount.Contains("Idle"))
        Assert.False(GStats.UrlMissCount.Contains("Idle"))
    End Sub

    <Fact>
    Public Sub UpdateStatsKeepsOneRowPerOpenSessionAndRateIsPagesPerMinute()
        TestData.Reset()
        Dim S As CrawlerSession = TestData.SaveSession("Rows")
        Dim LV As New ListView
        ReDim OpenInstances.OpenSessions(0)
        OpenInstances.OpenSessions(0).SessionName = "Rows"
        OpenInstances.OpenSessions(0).Workers = 3
        OpenInstances.OpenSessions(0).StartTime = Now.AddMinutes(-2)
        GStats.SessionPageCount("Rows") = 10
        GStats.UrlMissCount("Rows") = 4
        GStats.DiscardCount("Rows") = 1
        ' Hits is keyed by storage folder plus session name; this 5 shows up as the fourth column.
        Hits(S.DataService.StorageFolder & "\Rows") = 5
        ' A row for a session that is not open, which UpdateStats must remove.
        LV.Items.Add("Gone")

        GStats.UpdateStats(LV)
        ' The second call must update the existing row, not add another.
        GStats.UpdateStats(LV)

        Assert.Equal(1, LV.Items.Count)
        Dim Row As ListViewItem = LV.Items(0)
        Assert.Equal({"Rows", "3", "10", "5", "4", "0", "0", "1"}, Row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(I) I.Text).ToArray())
        ' 10 pages over the two minutes since StartTime gives 5 pages per minute.
        Assert.Equal(5L, GStats.CalculateStatistics())
    End Sub
End Class
