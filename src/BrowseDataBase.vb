' Lets the user pick a session from SessionManager in the pop-up list DBlist and open search
' results in a browser. Picking a session replaces DS1 with a new DataService, clears the results,
' shows the name on Button2 and hides the panel. Button2 reopens the panel by moving the cursor
' into the list and starting MouseWatch, which polls the cursor and hides the panel once it
' leaves. Double-clicking a result opens its second column in the browser held in DefaultBrowser,
' which is searched for only while empty.
Option Compare Text

Imports System.Threading

Public Class BrowseDataBase

  Private MyExplore As String

  Private DS1 As DataService
  Private SearchOptions As DataService.SearchOptions


  ''' <summary>
  ''' Rebuilds DBlist from the session collection on each call. An empty collection leaves the list
  ''' empty, and nothing is returned.
  ''' </summary>
  Public Function PopSessionList()
    Dim items As Collection, item As String
    Dim SM As New SessionManager
    items = SM.GetSessionList

    ' Clearing first keeps repeated calls from duplicating entries.
    DBlist.Items.Clear()

    For Each item In items
      DBlist.Items.Add(item)
    Next

  End Function

  Private Sub BrowseDataBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    PopSessionList()

    Me.DS1 = New DataService
  End Sub

  Private Sub DBlist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBlist.SelectedIndexChanged
    ' A new DataService and empty results on each selection keep the previous session's results
    ' from lingering.
    Me.DS1 = New DataService
    SearchResults.Items.Clear()
    Button2.Text = DBlist.SelectedItem
    p_SessionList.Visible = False
  End Sub

  Private Sub SearchResults_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchResults.DoubleClick
    Dim SelectedRow As ListViewItem
    ' Column 1 of this row, the second column, holds the text passed to the browser below.
    SelectedRow = SearchResults.SelectedItems(0)
    Dim BusyIcon As Busy
    
    Try
      ' DefaultBrowser lives outside this form, so the search runs once and later double-clicks
      ' reuse the stored path.
      If DefaultBrowser = "" Then
        BusyIcon = New Busy
        Me.Cursor = Cursors.WaitCursor
        ' The busy window is shown on this thread, which runs its messages and uses it below.
        BusyIcon.Show()
        BusyIcon.Caption.Text = "Finding Browser. Please be patient."
        ' Forces the caption to paint before the file search keeps this thread busy.
        BusyIcon.Update()

        ' Takes the first iexplore.exe found anywhere under Program Files. If none is found, index
        ' 0 throws and the Catch below logs it and ends the handler without opening anything.
        MyExplore = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, FileIO.SearchOption.SearchAllSubDirectories, "iexplore.exe")(0)

        If MyExplore <> "" Then
          DefaultBrowser = MyExplore
        End If

        Me.Cursor = Cursors.Default
        BusyIcon.Close()
      End If

      ' The browser path and the argument are each wrapped in quotes so spaces don't split them.
      ' Quotes inside the text become %22, so a"b is passed as "a%22b" and cannot end the argument
      ' early.
      Shell("""" & DefaultBrowser & """ """ & SelectedRow.SubItems(1).Text.Replace("""", "%22") & """")
    Catch ex As Exception
      ' The cursor and the busy window are restored on a failure too.
      ELog.AddError(ex, "None Provided")
      Me.Cursor = Cursors.Default
      If Not IsNothing(BusyIcon) Then BusyIcon.Close()
    End Try

  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Dim coords As Point
    ' Adds the form, panel and list offsets to get screen coordinates, then 35 and 30 more to land
    ' inside the list.
    coords.X = Me.Left + p_SessionList.Left + DBlist.Left + 35
    coords.Y = Me.Top + p_SessionList.Top + DBlist.Top + 30
    Cursor.Position = coords
    p_SessionList.Visible = True
    MouseWatch.Start()
  End Sub

  ''' <summary>
  ''' Each tick compares the cursor with the panel's screen bounds and hides the panel on the first
  ''' edge crossed. With the form Left at 100, the panel Left at 10 and a Width of 200, X above 310
  ''' or below 110 closes it. Y is reduced by 28 before the vertical checks.
  ''' </summary>
  Private Sub MouseWatch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseWatch.Tick
    Dim coord As Point
    coord = Cursor.Position

    If coord.X > p_SessionList.Width + p_SessionList.Left + Me.Left Then
      p_SessionList.Visible = False
      MouseWatch.Stop()
    End If
    If coord.X < p_SessionList.Left + Me.Left Then
      p_SessionList.Visible = False
      MouseWatch.Stop()
    End If
    If coord.Y - 28 > p_SessionList.Top + p_SessionList.Height + Me.Top Then
      p_SessionList.Visible = False
      MouseWatch.Stop()
    End If
    If coord.Y - 28 < p_SessionList.Top + Me.Top Then
      p_SessionList.Visible = False
      MouseWatch.Stop()
    End If

    ' Writes the cursor and panel positions to the console on each tick while the panel is open.
    Console.WriteLine("MX:" & coord.X)
    Console.WriteLine("MY:" & coord.Y)
    Console.WriteLine("LEFT:" & p_SessionList.Left)
    Console.WriteLine("TOP:" & p_SessionList.Top)

  End Sub

  Private Sub SearchResults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchResults.SelectedIndexChanged

  End Sub

  Private Sub ResCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResCount.Click

  End Sub


  Private Sub BrowseDataBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    ' For a form 800 wide, the list becomes 750 wide with Left 400 - 375 = 25. Its height stops 5
    ' pixels above ResCount, which sits 5 below it and 5 from the right edge.
    SearchResults.Width = Me.Width - 50
    SearchResults.Left = (Me.Width / 2) - (SearchResults.Width / 2)
    SearchResults.Height = Me.Height - SearchResults.Location.Y - ResCount.Height - 5
    ResCount.Top = SearchResults.Location.Y + SearchResults.Height + 5
    ResCount.Left = Me.Width - ResCount.Width - 5

  End Sub

  Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

  End Sub

  Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

  End Sub

  Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

  End Sub

  Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

  End Sub

  Private Sub p_SessionList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p_SessionList.Paint

  End Sub

  ''' <summary>
  ''' The handler is empty, so typing in TextBox1 triggers nothing here.
  ''' </summary>
  Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

  End Sub
End Class
