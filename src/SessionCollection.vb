' Keeps a table of named crawl sessions, each holding the crawlers and threads working for it.
' Start finds a session by name, adding a new entry if none matches, and adds a crawler on its own
' thread. SStop asks running crawlers to stop, waits, then aborts their threads, and GetStatus
' reads one crawler's status. Option Compare Text makes every session-name match ignore case.
Option Compare Text
Imports System.Threading
Imports System.Web

Public Class SessionCollection
	Public OpenSessions() As SessionCollectionType
	''' <summary>
	''' Returns the highest index of OpenSessions, not a count, or -1 when the array is unallocated,
	''' so loops from 0 to CrawlerCount run zero times on an empty table.
	''' </summary>
	Public ReadOnly Property CrawlerCount() As Short
		Get
			Dim intRetVal As Short

			If IsNothing(OpenSessions) = False Then
				intRetVal = UBound(OpenSessions)
			Else
				intRetVal = -1
			End If

			Return intRetVal

		End Get
	End Property
	''' <summary>
	''' Starts one more worker for the session on its own thread; a session that is not open yet
	''' gets a new entry with its start time.
	''' </summary>
	Public Sub Start(ByVal SessionName As String)
		Dim intCounter As Short
		Dim NewWorker As WebCrawlersType

		NewWorker.WebCrawler = New Crawler
		NewWorker.WebCrawler.Session = Sess_Mgr.GetSession(SessionName)
		NewWorker.ItsThread = New Thread(AddressOf NewWorker.WebCrawler.Crawl)
		NewWorker.ItsThread.Priority = COptions.ThreadPriority

		' With no match, the loop leaves intCounter at CrawlerCount + 1. With indices 0 to 2 it
		' ends at 3, and the array is grown to hold the new session there.
		For intCounter = 0 To CrawlerCount
			If OpenSessions(intCounter).SessionName = SessionName Then Exit For
		Next
		If intCounter > CrawlerCount Then
			ReDim Preserve OpenSessions(intCounter)
			OpenSessions(intCounter).SessionName = SessionName
			OpenSessions(intCounter).StartTime = Now
		End If

		With OpenSessions(intCounter)
			If IsNothing(.WebCrawlers) Then
				ReDim .WebCrawlers(0)
			Else
				ReDim Preserve .WebCrawlers(UBound(.WebCrawlers) + 1)
			End If
			.WebCrawlers(UBound(.WebCrawlers)) = NewWorker
			.Workers += 1
		End With

		NewWorker.ItsThread.Start()
	End Sub
	Public Sub SStop(ByVal SessionName As String, Optional ByVal all As Boolean = True)
		Dim frmBusy As New Busy
		frmBusy.Show()
		frmBusy.Caption.Text = "Shutting Down " & SessionName
		Dim DTtimeStarted As Date
		Dim Elapsed As TimeSpan
		Dim intCounter As Short
		Dim IIntCounter As Short
		Dim ErrorFromThread As Exception

		Try
			For intCounter = 0 To CrawlerCount
				If OpenSessions(intCounter).SessionName = SessionName Then
					For IIntCounter = 0 To UBound(OpenSessions(intCounter).WebCrawlers)

						' A worker that has already stopped is passed over, so each call stops a running one.
						If IsNothing(OpenSessions(intCounter).WebCrawlers(IIntCounter).WebCrawler) = False AndAlso OpenSessions(intCounter).WebCrawlers(IIntCounter).WebCrawler.IsStopped = False Then

							OpenSessions(intCounter).WebCrawlers(IIntCounter).WebCrawler.StopCrawl()

							'Exit the loop when the crawler is stopped or when the time limit is expired
							DTtimeStarted = Now()
							' Polls IsStopped for at most 45 seconds while DoEvents keeps the busy
							' form responsive. The thread is aborted afterwards whether or not the
							' crawler stopped.
							Do While OpenSessions(intCounter).WebCrawlers(IIntCounter).WebCrawler.IsStopped = False
								Elapsed = Now.Subtract(DTtimeStarted)
								If Elapsed.TotalSeconds >= 45 Then
									Exit Do
								End If
								Application.DoEvents()

							Loop

							OpenSessions(intCounter).Workers -= 1
							OpenSessions(intCounter).WebCrawlers(IIntCounter).ItsThread.Abort()

							PublicDeclares.SessionInstanceCount(SessionName) = PublicDeclares.SessionInstanceCount(SessionName) - 1

							' Exit For leaves only the inner worker loop, so the outer loop still
							' checks the remaining sessions.
							If all = False Then
								Exit For
							End If
						End If
					Next
				End If

			Next

		Catch ErrorFromThread
			ELog.AddError(ErrorFromThread, "None Provided")
		Finally
			frmBusy.Close()
			frmBusy = Nothing
		End Try

	End Sub
	Public Function GetStatus(ByVal SessionName As String, ByVal WORKER As Integer) As String
		Dim strRetVal As String = ""
		Dim intCounter As Short
		For intCounter = 0 To CrawlerCount
			If OpenSessions(intCounter).SessionName = SessionName Then
				' WORKER indexes WebCrawlers directly, stopped workers included. If several
				' entries match, the last one's status wins, and an empty string is returned when
				' none does.
				strRetVal = OpenSessions(intCounter).WebCrawlers(WORKER).WebCrawler.Status
			End If
		Next
		Return strRetVal
	End Function
	Public Structure SessionCollectionType
		Dim SessionName As String
		Dim StartTime As Date
		Dim Workers As Short
		''' <summary>
		''' Workers counts running crawlers, while WebCrawlers is only ever appended to, so stopped
		''' entries keep their indices.
		''' </summary>
		Dim WebCrawlers() As WebCrawlersType
	End Structure
	Public Structure WebCrawlersType
		Dim WebCrawler As Crawler
		Dim ItsThread As Thread
	End Structure
End Class
