' A settings dialog that loads the crawler's timeout, sleep-time and thread-priority values from
' COptions into its controls, then writes each control change straight back to COptions. Button1
' then persists them with StoreOptions and closes the dialog.
Option Compare Text

Public Class Options

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InetDLTimeOut.Value = COptions.InternetResourceTimeout
        CrawlerSleepTime.Value = COptions.ThreadTimeoutInterval
        ' The list's item order must match the integer values of Threading.ThreadPriority (Lowest
        ' is 0, Normal is 2). Setting the index also raises SelectedIndexChanged, which writes the
        ' same value back.
        Listbox1.SelectedIndex = CType(COptions.ThreadPriority, Integer)
        ' Setting a TrackBar's Value in code does not raise Scroll, so the handlers are called by
        ' hand to fill in the labels.
        InetDLTimeOut_Scroll(sender, e)
        CrawlerSleepTime_Scroll(sender, e)
    End Sub

    Private Sub InetDLTimeOut_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles InetDLTimeOut.Scroll
        COptions.InternetResourceTimeout = InetDLTimeOut.Value
        ' Values are milliseconds and / divides as a decimal, so 2500 reads "2.5 seconds". 30000
        ' is shown as no timeout.
        Select Case InetDLTimeOut.Value
            Case 1000
                InetDLTimeoutLabel.Text = "Downloads will timeout after " & InetDLTimeOut.Value / 1000 & " second."
            Case 30000
                InetDLTimeoutLabel.Text = "Downloads will not timeout."
            Case Else
                InetDLTimeoutLabel.Text = "Downloads will timeout after " & InetDLTimeOut.Value / 1000 & " seconds."
        End Select
    End Sub

    Private Sub CrawlerSleepTime_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrawlerSleepTime.Scroll
        COptions.ThreadTimeoutInterval = CrawlerSleepTime.Value
        If CrawlerSleepTime.Value = 1000 Then
            CSTLabel.Text = "The web crawler will sleep for " & CrawlerSleepTime.Value / 1000 & " second."
        Else
            CSTLabel.Text = "The web crawler will sleep for " & CrawlerSleepTime.Value / 1000 & " seconds."
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim blst As New banlist
        blst.ShowDialog(Me)

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim lnkfltr As New linkfiltering
        lnkfltr.ShowDialog(Me)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Changes already sit in COptions from the handlers, but only this button stores them.
        COptions.StoreOptions()
        Me.Close()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Listbox1.SelectedIndexChanged
        COptions.ThreadPriority = CType(Listbox1.SelectedIndex, Threading.ThreadPriority)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Listbox1.SelectedItem = "Normal"
        CrawlerSleepTime.Value = 750
        InetDLTimeOut.Value = 29000
        ' These calls update the labels and write the reset values to COptions.
        CrawlerSleepTime_Scroll(sender, e)
        InetDLTimeOut_Scroll(sender, e)
    End Sub
End Class
