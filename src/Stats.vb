Option Compare Text
Option Explicit On

''' <summary>
''' Per-session counters of the open crawler sessions, keyed by session name, and what the main
''' window shows from them.
''' </summary>
Public Class stats
    Public SessionPageCount As Hashtable = New Hashtable
    Public DiscardCount As Hashtable = New Hashtable
    Public UrlMissCount As Hashtable = New Hashtable

    ''' <summary>
    ''' URLs explored per minute over all open sessions, each from its own start time.
    ''' </summary>
    Public Function CalculateStatistics() As Long
        Dim intCounter As Short
        Dim Minutes As Double
        Dim Rate As Double = 0
        For intCounter = 0 To OpenInstances.CrawlerCount
            With OpenInstances.OpenSessions(intCounter)
                Minutes = Now.Subtract(.StartTime).TotalMinutes
                If Minutes > 0 Then
                    Rate += CLng(SessionPageCount(.SessionName)) / Minutes
                End If
            End With
        Next
        Return CLng(Rate)
    End Function

    ''' <summary>
    ''' Keeps one row per open session in the eight columns DisplayForm_Load makes. Rows are
    ''' updated in place, so the selected row stays selected, and rows of closed sessions go.
    ''' </summary>
    Public Function UpdateStats(ByVal LV As ListView)
        Dim intCounter As Short
        Dim i As Integer
        Dim LVI As ListViewItem
        Dim S As CrawlerSession
        Dim Prefix As String
        Dim OpenNames As New Collection

        Try
            For intCounter = 0 To OpenInstances.CrawlerCount
                OpenNames.Add(OpenInstances.OpenSessions(intCounter).SessionName, OpenInstances.OpenSessions(intCounter).SessionName)
            Next
            For i = LV.Items.Count - 1 To 0 Step -1
                If Not OpenNames.Contains(LV.Items(i).Text) Then
                    LV.Items.RemoveAt(i)
                End If
            Next

            For intCounter = 0 To OpenInstances.CrawlerCount
                With OpenInstances.OpenSessions(intCounter)
                    S = Sess_Mgr.GetSession(.SessionName)
                    ' XmlDataService keys its hit counters by the store prefix.
                    Prefix = S.DataService.StorageFolder & "\" & S.DataService.BaseTableName
                    LVI = Nothing
                    For i = 0 To LV.Items.Count - 1
                        If LV.Items(i).Text = .SessionName Then LVI = LV.Items(i)
                    Next
                    If IsNothing(LVI) Then
                        LVI = LV.Items.Add(.SessionName)
                        For i = 1 To 7
                            LVI.SubItems.Add("")
                        Next
                    End If
                    LVI.SubItems(1).Text = CStr(.Workers)
                    LVI.SubItems(2).Text = CStr(CLng(SessionPageCount(.SessionName)))
                    LVI.SubItems(3).Text = CStr(CLng(Hits(Prefix)))
                    LVI.SubItems(4).Text = CStr(CLng(UrlMissCount(.SessionName)))
                    LVI.SubItems(5).Text = CStr(CLng(ImageHits(Prefix)))
                    LVI.SubItems(6).Text = CStr(CLng(EmailHits(Prefix)))
                    LVI.SubItems(7).Text = CStr(CLng(DiscardCount(.SessionName)))
                End With
            Next
        Catch ex As Exception
            ELog.AddError(ex, "None Provided")
        End Try
    End Function

    ''' <summary>
    ''' Stops every worker of the session and forgets it, so it can be searched, changed and
    ''' opened again.
    ''' </summary>
    Public Function EndSession(ByVal SessionName As String)
        Dim intCounter As Short
        ' An empty array rather than Nothing, so GetStatus still finds no session to report on.
        Dim Kept() As SessionCollection.SessionCollectionType = New SessionCollection.SessionCollectionType() {}

        If Not IsNothing(OpenInstances.OpenSessions) Then
            OpenInstances.SStop(SessionName)
            For intCounter = 0 To OpenInstances.CrawlerCount
                If OpenInstances.OpenSessions(intCounter).SessionName <> SessionName Then
                    ReDim Preserve Kept(UBound(Kept) + 1)
                    Kept(UBound(Kept)) = OpenInstances.OpenSessions(intCounter)
                End If
            Next
            OpenInstances.OpenSessions = Kept
        End If

        SessionInstanceCount.Remove(SessionName)
        SessionPageCount.Remove(SessionName)
        DiscardCount.Remove(SessionName)
        UrlMissCount.Remove(SessionName)
    End Function
End Class
