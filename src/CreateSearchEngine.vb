' Runs a five-page wizard form for setting up a search engine. The shared StepCount field holds
' the current page, and only the Next and Previous buttons change it, keeping it within 0 to 4
' before calling ShowStep to redraw the page. On load, the session list is filled from
' Sess_Mgr.GetSessionList. A link picks the output folder, and Button1 closes the form.
Option Compare Text

Imports System.DirectoryServices

Public Class CreateSearchEngine
    ''' <summary>
    ''' Holds the current wizard page, from 0 to 4. As a Short it starts at 0, so the form opens on
    ''' the welcome page.
    ''' </summary>
    Dim StepCount As Short
    Dim EnabledColor As Color = Color.White
    Dim DisabledColor As Color = Color.Gray

    ''' <summary>
    ''' Every step label is greyed and all five panels hidden first, so the page shown before cannot
    ''' stay visible. Then one label is lit and one panel shown. The button is reset to "Next" each
    ''' time, so it reads "Finish" only on page 4. A value outside 0 to 4 matches no case and leaves
    ''' every panel hidden.
    ''' </summary>
    Private Sub ShowStep(ByVal stepcount As Short)
        l_0.ForeColor = DisabledColor
        l_1.ForeColor = DisabledColor
        l_2.ForeColor = DisabledColor
        l_3.ForeColor = DisabledColor
        l_4.ForeColor = DisabledColor
        p_Welcome.Visible = False
        p_SelectSession.Visible = False
        p_SelectEngineType.Visible = False
        p_SelectOutPut.Visible = False
        p_Finish.Visible = False
        NextButton.Text = "Next"
        Select Case stepcount
            Case 0
                l_0.ForeColor = EnabledColor
                p_Welcome.Visible = True
                PageCaption.Text = "This wizard will help you create a new search engine.  First, name this search engine and then click the ""Next"" button when you are ready to continue."
            Case 1
                l_1.ForeColor = EnabledColor
                p_SelectSession.Visible = True
                PageCaption.Text = "Select the web crawler session you would like to build the search engine from and then click the ""Next"" button when you are ready to continue."

            Case 2
                l_2.ForeColor = EnabledColor
                p_SelectEngineType.Visible = True
                PageCaption.Text = "Select the type of search engine you would like to build and then click the ""Next"" button when you are ready to continue."
            Case 3
                l_3.ForeColor = EnabledColor
                p_SelectOutPut.Visible = True
                PageCaption.Text = "Select the folder you would like this wizzard to store the output files to and then click the ""Next"" button when you are ready to continue."
            Case 4
                NextButton.Text = "Finish"
                l_4.ForeColor = EnabledColor
                p_Finish.Visible = True
                PageCaption.Text = "This wizzard is finished collecting data to build your search engine. Click the ""Finish"" button to begin building the search engine. If you need to modify any of the settings you may click the ""Previous"" button to do so."
        End Select
    End Sub

    ''' <summary>
    ''' Builds only the RTF header: an Arial font table and a color table with one green entry.
    ''' Contents starts as Nothing, which concatenation treats as an empty string.
    ''' </summary>
    Public Function DisplaySettings() As String
        Dim contents As String
        contents = contents & "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fswiss\fcharset0 Arial;}}"
        contents = contents & "{\colortbl ;\red0\green128\blue0;}"
        ' \fs20 sets the font size in half-points, which gives 10 point text.
        contents = contents & "{\*\generator garnotixWC1;}\f0\fs20"
        Return contents
    End Function

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    ''' <summary>
    ''' Each session name is added in the order the collection enumerates it.
    ''' </summary>
    Private Sub CreateSearchEngine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim as_CollSessions As Collection
        as_CollSessions = Sess_Mgr.GetSessionList
        Dim sSessName As String
        For Each sSessName In as_CollSessions
            CSESessionList.Items.Add(sSessName)
        Next
    End Sub

    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click
        ' At page 4, Next keeps StepCount at 4 and only redraws. For example, going from 3 to 4
        ' turns the button into "Finish".
        If StepCount < 4 Then StepCount = StepCount + 1
        ShowStep(StepCount)
    End Sub

    Private Sub PrevButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevButton.Click
        ' At page 0, Previous keeps StepCount at 0 and simply redraws the welcome page.
        If StepCount > 0 Then StepCount = StepCount - 1
        ShowStep(StepCount)
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        FBrowse.ShowDialog()

        ' Only a non-empty path replaces the text box. An empty SelectedPath leaves outputpath as
        ' it was.
        If FBrowse.SelectedPath <> "" Then
            outputpath.Text = FBrowse.SelectedPath
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the form without using any of the settings collected.
        Me.Close()
    End Sub
End Class
