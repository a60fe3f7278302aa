''' <summary>
''' Holds a crawl schedule: a mode, an auto-restart flag and one start/stop window for each weekday.
''' The constructor gives every day the same disabled 12:00am to 6:00am window and turns AutoRestart
''' off. Mode is not set, so it stays at RunContinuously (0).
''' </summary>
Public Class c_Scheduling
    Public AutoRestart As Boolean
    Public Mode As SchedulingMode
    Public Sunday As StartStopTime
    Public Monday As StartStopTime
    Public Tuesday As StartStopTime
    Public Wednesday As StartStopTime
    Public Thursday As StartStopTime
    Public Friday As StartStopTime
    Public Saturday As StartStopTime
    Public Sub New()
        Me.Sunday.StartTime = "12:00am"
        Me.Sunday.StopTime = "6:00am"
        Me.Sunday.Enabled = False

        Me.Monday.StartTime = "12:00am"
        Me.Monday.StopTime = "6:00am"
        Me.Monday.Enabled = False

        Me.Tuesday.StartTime = "12:00am"
        Me.Tuesday.StopTime = "6:00am"
        Me.Tuesday.Enabled = False

        Me.Wednesday.StartTime = "12:00am"
        Me.Wednesday.StopTime = "6:00am"
        Me.Wednesday.Enabled = False

        Me.Thursday.StartTime = "12:00am"
        Me.Thursday.StopTime = "6:00am"
        Me.Thursday.Enabled = False

        Me.Friday.StartTime = "12:00am"
        Me.Friday.StopTime = "6:00am"
        Me.Friday.Enabled = False

        Me.Saturday.StartTime = "12:00am"
        Me.Saturday.StopTime = "6:00am"
        Me.Saturday.Enabled = False



        Me.AutoRestart = False

    End Sub
    Public Enum SchedulingMode
        RunContinuously = 0
        WeeklySchedule = 1
    End Enum
    ''' <summary>
    ''' StartStopTime is a Structure, so each day is stored inside the object. Me.Monday.StartTime =
    ''' ... assigns in place, but copying a day to a local and changing the copy leaves the schedule
    ''' unchanged.
    ''' </summary>
    Public Structure StartStopTime
        ''' <summary>
        ''' The times are kept as text such as "12:00am" and are not parsed or checked here.
        ''' </summary>
        Dim StartTime As String
        Dim StopTime As String
        Dim Enabled As Boolean
    End Structure
End Class
