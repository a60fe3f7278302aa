Option Compare Text

''' <summary>
''' Shows the crawl rate of the open sessions and the system-wide record count.
''' </summary>
Public Class GlobalStats
    Private Sub GlobalStats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Rate.Text = CStr(GStats.CalculateStatistics) & " I.P.M."
        Records.Text = CStr(DS.GlobalRecordCount) & " Records"
    End Sub
End Class
