Imports System.Net
Imports System.Text
Imports System.Threading

' Pages the tests make, served on this machine (a domain of their own, as the wizards need).
Friend Module Pages

    Friend Const Site As String = "http://127.0.0.1:8732/"
    ' The same pages under a second name: another domain to the browser.
    Friend Const OtherSite As String = "http://127.0.0.2:8732/"
    Private ReadOnly served As New Dictionary(Of String, String)
    Friend ReadOnly Requested As New List(Of String)
    ' A page named here is answered only after this many milliseconds.
    Friend ReadOnly Slow As New Dictionary(Of String, Integer)
    ' A page named here is answered with a redirect to this address.
    Friend ReadOnly Moved As New Dictionary(Of String, String)
    Private listener As HttpListener

    ' Serves html at Site & name and gives back its address.
    Friend Function Serve(ByVal name As String, ByVal html As String) As String
        SyncLock served
            served(name) = html
            If listener Is Nothing Then
                listener = New HttpListener()
                listener.Prefixes.Add("http://*:8732/")
                listener.Start()
                Dim server As New Thread(AddressOf Answer)
                server.IsBackground = True
                server.Start()
            End If
        End SyncLock
        Return Site & name
    End Function

    Private Sub Answer()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub(state) Respond(context))
        Loop
    End Sub

    Private Sub Respond(ByVal context As HttpListenerContext)
        Dim name As String = context.Request.Url.AbsolutePath.TrimStart("/"c)
        Dim html As String = Nothing, delay As Integer, target As String = Nothing
        SyncLock served
            Requested.Add(name)
            served.TryGetValue(name, html)
            Slow.TryGetValue(name, delay)
            Moved.TryGetValue(name, target)
        End SyncLock
        Thread.Sleep(delay)
        If target IsNot Nothing Then
            context.Response.Redirect(target)
        ElseIf html Is Nothing Then
            context.Response.StatusCode = 404
        Else
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(html)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        End If
        context.Response.Close()
    End Sub

End Module
