Imports System.IO
Imports System.Reflection

''' <summary>
''' The main window while sessions run: workers added and removed, sessions closed, schedules.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets fresh data files and a new main window; ThreadTimeoutInterval is set to 50 in
    ''' place of the 0 that Reset leaves.
    ''' </summary>
    Public Sub New()
        TestData.Reset()
        COptions.ThreadTimeoutInterval = 50
        Form_Display = New DisplayForm
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The keys are copied first because EndSession removes entries from SessionPageCount while
        ' the loop runs; this ends any session a test left open.
        For Each Name As String In New ArrayList(GStats.SessionPageCount.Keys)
            GStats.EndSession(Name)
        Next
        Form_Display.Dispose()
        Form_Display = Nothing
    End Sub

    ''' <summary>
    ''' An IP discovery session over a wide loopback range keeps its workers busy.
    ''' </summary>
    Private Function SaveBusySession(ByVal Name As String, Optional ByVal Configure As Action(Of CrawlerSession) = Nothing) As CrawlerSession
        Return TestData.SaveSession(Name, Sub(C)
                                             C.FreewillMode = CrawlerSession.enum_FreewillMode.IpDiscovery
                                             C.StartIP = "127.0.0.1"
                                             C.EndIP = "127.0.250.1"
                                             C.Workers = 3
                                             If Not IsNothing(Configure) Then Configure(C)
                                         End Sub)
    End Function

    Private Function Running(ByVal Name As String) As Integer
        ' Counts, over every open session with this name, the workers whose thread is alive and
        ' not stopped, so a worker told to stop drops out before its thread ends.
        Return OpenInstances.OpenSessions.Where(Function(O) O.SessionName = Name).Sum(Function(O) O.WebCrawlers.Count(Function(W) W.ItsThread.IsAlive AndAlso Not W.WebCrawler.IsStopped))
    End Function

    <Fact>
    Public Sub AddAndRemoveWorkersThenCloseTheSelectedSession()
        SaveBusySession("Wide")
        ' A session that is not open reports an empty status.
        Assert.Equal("", OpenInstances.GetStatus("Wide", 0))
        Form_Display.StartCrawler("Wide", 3)
        Assert.True(TestData.WaitFor(Function() Running("Wide") = 3))
        GStats.UpdateStats(Form_Display.ListView1)
        ' Reading Handle creates the list's window, since the form is never shown, before an item
        ' is selected.
        Assert.NotEqual(IntPtr.Zero, Form_Display.ListView1.Handle)
        Form_Display.ListView1.Items(0).Selected = True

        ' The worker buttons act on the selected row; Wide goes from three running workers to
        ' four.
        TestData.Click(Form_Display.AddWorkerButton)
        Assert.True(TestData.WaitFor(Function() Running("Wide") = 4))
        TestData.Click(Form_Display.RemoveWorkerButton)
        TestData.Click(Form_Display.RemoveWorkerButton)
        ' Workers drops to 2 at once, while the threads stop later, hence the wait below.
        Assert.Equal(CShort(2), OpenInstances.OpenSessions(0).Workers)
        Assert.True(TestData.WaitFor(Function() Running("Wide") = 2))
        GStats.UpdateStats(Form_Display.ListView1)
        Assert.Equal("2", Form_Display.ListView1.Items(0).SubItems(1).Text)

        ' Button8 closes the selected session: CrawlerCount returns to -1, its instance count is
        ' removed, and UpdateStats then drops its row.
        TestData.Click(Form_Display.Button8)
        Assert.Equal(CShort(-1), OpenInstances.CrawlerCount)
        Assert.False(SessionInstanceCount.Contains("Wide"))
        GStats.UpdateStats(Form_Display.ListView1)
        Assert.Equal(0, Form_Display.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub WeeklyScheduleStartsASessionInsideTodaysWindowAndEndsItAfterwards()
        ' The c_Scheduling field for today is looked up by the day name DayOfWeek gives.
        Dim Today As String = Now.DayOfWeek.ToString()
        ' A running session whose day is off today, and one whose times cannot be read, are
        ' passed over.
        SaveBusySession("Manual", Sub(C)
                                      C.Workers = 1
                                      C.Scheduling.Mode = c_Scheduling.SchedulingMode.WeeklySchedule
                                  End Sub)
        ' Manual is started by hand, so AutoSession must leave it running.
        Form_Display.StartCrawler("Manual", 1)
        Assert.True(TestData.WaitFor(Function() SessionInstanceCount.Contains("Manual")))
        SaveBusySession("Unreadable", Sub(C)
                                          C.Scheduling.Mode = c_Scheduling.SchedulingMode.WeeklySchedule
                                          ' Times that cannot be read as times; AutoSession must
                                          ' not start this session.
                                          GetType(c_Scheduling).GetField(Today).SetValue(C.Scheduling, New c_Scheduling.StartStopTime With {.StartTime = "soon", .StopTime = "later", .Enabled = True})
                                      End Sub)
        SaveBusySession("Weekly", Sub(C)
                                      C.Workers = 1
                                      C.Scheduling.Mode = c_Scheduling.SchedulingMode.WeeklySchedule
                                      Dim Day As FieldInfo = GetType(c_Scheduling).GetField(Today)
                                      ' A window covering the whole day, so AutoSession starts
                                      ' Weekly now.
                                      Day.SetValue(C.Scheduling, New c_Scheduling.StartStopTime With {.StartTime = "00:00", .StopTime = "23:59:59", .Enabled = True})
                                  End Sub)
        Sess_Mgr.AutoSession()
        Assert.True(TestData.WaitFor(Function() SessionInstanceCount.Contains("Weekly")))

        Dim S As CrawlerSession = Sess_Mgr.GetSession("Weekly")
        Dim Day2 As FieldInfo = GetType(c_Scheduling).GetField(Today)
        ' A window from 00:00 to 00:00 leaves the current time outside it; once EditSession saves
        ' this, the next AutoSession ends Weekly.
        Day2.SetValue(S.Scheduling, New c_Scheduling.StartStopTime With {.StartTime = "00:00", .StopTime = "00:00", .Enabled = True})
        Sess_Mgr.EditSession(S)
        Sess_Mgr.AutoSession()
        Assert.True(SessionInstanceCount.Contains("Manual"))
        Assert.False(SessionInstanceCount.Contains("Unreadable"))
        GStats.EndSession("Manual")
        Assert.False(SessionInstanceCount.Contains("Weekly"))
        ' With Manual ended by hand and Weekly ended by the schedule, no session remains open.
        Assert.Equal(CShort(-1), OpenInstances.CrawlerCount)
    End Sub

    <Fact>
    Public Sub ABrokenErrorLogIsResetAndTheErrorStillRecorded()
        ' Truncated XML that cannot be parsed.
        File.WriteAllText(Application.StartupPath & "/Data/ErrorLog.XML", "<Errors><ERR")
        ELog.AddError(New Exception("disk on fire"))
        Dim Log As New XmlDocument
        Log.Load(Application.StartupPath & "/Data/ErrorLog.XML")
        ' AddError starts a new log and marks the entry with LOG RESET in its Notes.
        Assert.Equal("LOG RESET", Log.SelectSingleNode("/Errors/ERROR[Message='disk on fire']/Notes").InnerText)
        Dim Viewer As New ErrorLogForm
        Viewer.Show()
        Assert.Equal("disk on fire", Viewer.ListView1.Items(0).Text)
        Viewer.Close()

        ' A log that can be neither read nor written drops the error instead of retrying forever.
        File.Delete(Application.StartupPath & "/Data/ErrorLog.XML")
        ' A directory in place of the log file makes both reading and writing fail; the test
        ' passes if AddError returns.
        Directory.CreateDirectory(Application.StartupPath & "/Data/ErrorLog.XML")
        Try
            ELog.AddError(New Exception("nowhere to write"))
        Finally
            ' Removed in Finally so that later tests and Reset can write the file again.
            Directory.Delete(Application.StartupPath & "/Data/ErrorLog.XML")
        End Try
    End Sub

    <Fact>
    Public Sub ConsoleCommandsListStartAndStopSessions()
        SaveBusySession("Typed")
        ' Scripting writes to the console held in MConsole, so a fresh one starts the line list
        ' below empty.
        MConsole = New MunchConsole
        Scripting.ExecuteCommand("sessions")
        Scripting.ExecuteCommand("start Typed")
        ' start uses the three workers saved with the session.
        Assert.Equal(CShort(3), OpenInstances.OpenSessions(0).Workers)
        Scripting.ExecuteCommand("stop Typed")
        Assert.Equal(CShort(-1), OpenInstances.CrawlerCount)
        Scripting.ExecuteCommand("fly")
        ' One line per command; the last line break leaves a trailing empty line.
        Assert.Equal({"Typed", "Started Typed", "Stopped Typed", "Unknown command: fly", ""}, MConsole.ConsoleText.Lines)
    End Sub
End Class
