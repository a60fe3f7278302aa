Imports System.IO
Imports System.Net

''' <summary>
''' Serves the pages under tests/site on 127.0.0.1 and records the paths asked for.
''' </summary>
Public Class TestSite
    Implements IDisposable
    Public Const Root As String = "http://127.0.0.1:18080/"
    Public Requests As New List(Of String)
    Private Listener As New HttpListener

    Public Sub New()
        Listener.Prefixes.Add(Root)
        Listener.Start()
        Listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(ByVal Result As IAsyncResult)
        Dim Context As HttpListenerContext
        Try
            Context = Listener.EndGetContext(Result)
            Listener.BeginGetContext(AddressOf Serve, Nothing)
        Catch
            Return
        End Try
        Dim Page As String = Path.Combine(Application.StartupPath, "site", Context.Request.Url.AbsolutePath.TrimStart("/"c))
        If Context.Request.Url.AbsolutePath = "/" Then Page = Path.Combine(Application.StartupPath, "site", "index.html")
        SyncLock Requests
            Requests.Add(Context.Request.Url.AbsolutePath)
        End SyncLock
        If File.Exists(Page) Then
            Dim Body() As Byte = File.ReadAllBytes(Page)
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
        Else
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
        Listener.Close()
    End Sub
End Class
