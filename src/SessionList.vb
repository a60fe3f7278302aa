' Lists the saved web crawler sessions and lets the user start, modify, remove or reset the one
' selected. PopSessionList fills the list box when the form loads and again after a removal. Every
' action takes the selected list item as the session name and does nothing useful without a
' selection. Modify, remove and reset first check SessionInstanceCount and refuse to touch a
' session that is open. Remove and reset work on the folder Queues\<session name> under the
' application's startup path, and however the form is closed, Form_Display's menu and main panels
' are shown again.
Option Compare Text
Imports System.Io
Public Class SessionList
    Public SelectedServerAddress As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The list is cleared before it is refilled, so calling this again after a change leaves no
    ''' stale or doubled entries; items keep the order of the collection returned by GetSessionList.
    ''' </summary>
    Function PopSessionList()
        Dim SessionList As Collection
        Dim Session As String
        Dim SessionManage As New SessionManager
        SessionList = SessionManage.GetSessionList()
        ListBox1.Items.Clear()
        For Each Session In SessionList
            ListBox1.Items.Add(Session)
        Next
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' With a selection, starts the crawler on that session using the worker count stored for it in
    ''' Sess_Mgr. Without one, the form just closes; either way Me.Close raises FormClosing below.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex <> -1 Then

            Form_Display.StartCrawler(ListBox1.SelectedItem, Sess_Mgr.GetSession(ListBox1.SelectedItem).Workers)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether from Button1, Button2 or the window's own close box, so the
    ''' main form's panels come back whichever way this form is left.
    ''' </summary>
    Private Sub SessionList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form_Display.P_Menu.Visible = True
        Form_Display.p_main.Visible = True
    End Sub

    ''' <summary>
    ''' The list is filled before the form is first shown, so the user never sees it empty.
    ''' </summary>
    Private Sub SessionList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.PopSessionList()
    End Sub

    Private Sub Server_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub p_DSINFO_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel9_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub p_DatabaseSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub Label23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub p_ServerSettings_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The dialog is modal with this form as owner, so this handler waits until the dialog is
    ''' closed.
    ''' </summary>
    Private Sub Modify_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Modify.LinkClicked

        If ListBox1.SelectedIndex <> -1 Then
            ' An open session is never handed to the modify dialog.
            If SessionInstanceCount.Contains(ListBox1.SelectedItem) Then
                MsgBox("The selected session is currently open. Please shut down it down then try to modify it.")
                Exit Sub
            End If

            Form_AddModifyDataSource = New Add_Modify_Datasource

            With Form_AddModifyDataSource
                .Caption.Text = "Modify Web Crawler Session"
                .LoadThisSession = ListBox1.SelectedItem
                .ShowDialog(Me)

            End With
        Else
            MsgBox("You must select a session before you can modify it.", MsgBoxStyle.Exclamation, "Select Session")
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Removes a session's queue files, its queue folder and its entry in Sess_Mgr. Only a Yes
    ''' answer proceeds; No and Cancel leave everything as it was.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim B As New Busy
        Dim Res As MsgBoxResult
        If ListBox1.SelectedIndex <> -1 Then
            If SessionInstanceCount.Contains(ListBox1.SelectedItem) Then
                MsgBox("The selected session is currently open. Please shut down it down then try to reset it.")
                Exit Sub
            End If
            Res = MsgBox("Are you sure you wish to permantely remove the session named """ & ListBox1.SelectedItem & """", MsgBoxStyle.YesNoCancel, "Remove Session?")
            If Res = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor

                B.Show()

                B.Caption.Text = "Removing " & ListBox1.SelectedItem
                ' Kill raises an error when no file matches, and Directory.Delete raises one when
                ' the folder is missing or not empty. Both errors are swallowed, so the session
                ' entry is removed even if its folder remains on disk.
                Try
                    Kill(Application.StartupPath & "\Queues\" & ListBox1.SelectedItem & "\*.*")
                Catch : End Try
                Try
                    ' Without a recursive flag this deletes only an empty folder, which is why the
                    ' files are killed first.
                    Directory.Delete(Application.StartupPath & "\Queues\" & ListBox1.SelectedItem)
                Catch : End Try

                Sess_Mgr.RemoveSession(ListBox1.SelectedItem)
                ' Refilling the list drops the removed name from the list box.
                PopSessionList()
                Me.Cursor = Cursors.Default


                B.Close()
                B = Nothing
            End If
        Else
            MsgBox("You must select a session before you can remove it.", MsgBoxStyle.Exclamation, "Select Session")
        End If
    End Sub

    ''' <summary>
    ''' Resets a closed session by emptying its queue folder and rebuilding the master queue from
    ''' the session's site list.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If ListBox1.SelectedIndex <> -1 Then
            If SessionInstanceCount.Contains(ListBox1.SelectedItem) Then
                MsgBox("The selected session is currently open. Please shut down it down then try to reset it.")
                Exit Sub
            End If
            Dim Res As MsgBoxResult
            Dim B As Busy
            Res = MsgBox("This action will reset the session and the web crawler will start from the beggining. Are you sure you want to do this?", MsgBoxStyle.YesNo, "Reset Web Crawler Session?")
            If Res = MsgBoxResult.Yes Then
                Form_Display.Cursor = Cursors.WaitCursor
                B = New Busy
                Me.Cursor = Cursors.WaitCursor
                B.Show()
                ' The work below runs on the UI thread, so Update forces the busy window to paint
                ' its caption before that thread is blocked.
                B.TopMost = True
                B.Caption.Text = "Resetting " & ListBox1.SelectedItem
                B.Update()
                Try
                    ' An empty or missing queue folder has nothing to delete and is refilled all the
                    ' same. Any other failure skips the remaining steps and is only logged.
                    System.IO.Directory.CreateDirectory(Application.StartupPath & "\Queues\" & ListBox1.SelectedItem)
                    ' Dir returns an empty result when nothing matches, and the check stops Kill
                    ' from raising an error on a folder that is already empty.
                    If Dir(Application.StartupPath & "\Queues\" & ListBox1.SelectedItem & "\*.*") <> "" Then Kill(Application.StartupPath & "\Queues\" & ListBox1.SelectedItem & "\*.*")
                    Dim QS As New QueueService
                    Dim S As CrawlerSession = Sess_Mgr.GetSession(ListBox1.SelectedItem)
                    ' The working directory is set before CreateMasterQueue, and the queue is
                    ' created before the site list is added to it.
                    QS.WorkingDirectory = S.Name
                    QS.CreateMasterQueue()
                    QS.Add(S.SiteList)
                Catch ex As Exception
                    ELog.AddError(ex, "None Provided")
                End Try
                ' Errors are caught above, so the busy window and the cursors are always restored.
                B.Close()
                Me.Cursor = Cursors.Default
                Form_Display.Cursor = Cursors.Default
            End If
        Else
            MsgBox("You must select a session before you can reset it.", MsgBoxStyle.Exclamation, "Select Session")
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
