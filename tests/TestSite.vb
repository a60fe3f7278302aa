Imports System.IO
Imports System.Net

''' <summary>
''' Serves the pages under tests/site and the numbered pages under /n/ on 127.0.0.1 and 127.0.0.2
''' and records the paths asked for.
''' </summary>
Public Class TestSite
    Implements IDisposable
    Public Const Root As String = "http://127.0.0.1:18080/"
    ''' <summary>
    ''' A second loopback address on the same port gives the crawler a second host to reach.
    ''' </summary>
    Public Const Second As String = "http://127.0.0.2:18080/"
    Public Const Pages As Integer = 300
    Public Requests As New List(Of String)
    Private Listener As New HttpListener

    Public Sub New()
        Listener.Prefixes.Add(Root)
        Listener.Prefixes.Add(Second)
        Listener.Start()
        Listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(ByVal Result As IAsyncResult)
        Dim Context As HttpListenerContext
        Try
            Context = Listener.EndGetContext(Result)
            ' The listener is re-armed before this request is handled, so the next request can be
            ' accepted meanwhile; once Dispose closes the listener, EndGetContext throws and the
            ' catch ends the chain.
            Listener.BeginGetContext(AddressOf Serve, Nothing)
        Catch
            Return
        End Try
        Dim Page As String = Path.Combine(Application.StartupPath, "site", Context.Request.Url.AbsolutePath.TrimStart("/"c))
        If Context.Request.Url.AbsolutePath = "/" Then Page = Path.Combine(Application.StartupPath, "site", "index.html")
        ' Serve runs on thread-pool callbacks, so Requests is locked here and in Asked.
        SyncLock Requests
            Requests.Add(Context.Request.Url.AbsolutePath)
        End SyncLock
        If Context.Request.Url.AbsolutePath.StartsWith("/n/") Then
            ' Numbered pages 0 to Pages - 1, each linking to two others, reached from 0.
            Dim N As Integer = Val(Path.GetFileNameWithoutExtension(Page))
            ' Page N links to (N + 1) Mod 300 and (N * 2) Mod 300; page 299, for example, links to
            ' 0 and 298, so following the first link from 0 reaches every page.
            Dim Body() As Byte = Text.Encoding.UTF8.GetBytes("<html><body><a href=""" & (N + 1) Mod Pages & ".html"">a</a><a href=""" & N * 2 Mod Pages & ".html"">b</a></body></html>")
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
        ElseIf File.Exists(Page) Then
            Dim Body() As Byte = File.ReadAllBytes(Page)
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
        Else
            ' A path that is neither numbered nor a file under site gets 404 with an empty body.
            Context.Response.StatusCode = 404
        End If
        Context.Response.Close()
    End Sub

    Public Function Asked(ByVal PagePath As String) As Boolean
        SyncLock Requests
            Return Requests.Contains(PagePath)
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing completes the pending BeginGetContext, whose EndGetContext then throws inside
        ' Serve.
        Listener.Close()
    End Sub
End Class
