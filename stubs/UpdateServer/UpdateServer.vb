'Stand-in for myDiary's update server (updates.example), which cannot be had here: it serves the
'files of a folder, by default the docs folder beside it (docs/beta_version.dat holds the latest
'beta number), over HTTP on port 80 of this machine. A hosts entry points updates.example at 127.0.0.1.
Imports System.IO
Imports System.Net

Public Class UpdateServer
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly folder As String

    Public Sub New(ByVal folder As String)
        Me.folder = folder
        listener.Prefixes.Add("http://updates.example:80/")
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(ByVal request As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(request)
        Catch ex As Exception
            Return 'stopped
        End Try
        listener.BeginGetContext(AddressOf Serve, Nothing)
        Dim name As String = context.Request.Url.AbsolutePath
        Dim file As String = Path.Combine(folder, Path.GetFileName(name))
        If name.StartsWith("/docs/") AndAlso IO.File.Exists(file) Then
            Dim body As Byte() = IO.File.ReadAllBytes(file)
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
        Else
            context.Response.StatusCode = 404
        End If
        context.Response.Close()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Dim server As New UpdateServer(If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "docs")))
        Console.WriteLine("Serving http://updates.example/docs/ (Ctrl+C stops)")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Class
