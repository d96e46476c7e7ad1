' Stand-in for the web service behind src/galmelia/Reference.vb (Service1.asmx), which is not
' here: an HTTP server on this machine that answers the four SOAP operations (GetSearchString,
' GethelpURL, GetProductVersion, GetUpdateLocation) from the values in service.txt beside it,
' serves the search results page for the terms it is asked for, and the pages in pages/.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text

Module Service

    Sub Main()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim values As New Dictionary(Of String, String)
        For Each line As String In File.ReadAllLines(Path.Combine(folder, "service.txt"))
            Dim at As Integer = line.IndexOf("="c)
            If at > 0 AndAlso Not line.StartsWith("#") Then values(line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim()
        Next
        Dim listener As New HttpListener()
        listener.Prefixes.Add(values("Address"))
        listener.Start()
        Console.WriteLine("service stand-in listening at " & values("Address"))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Try
                        Answer(context, values, folder)
                    Catch ex As Exception
                        Console.WriteLine(context.Request.Url.ToString() & ": " & ex.Message)
                        context.Response.StatusCode = 500
                    End Try
                    context.Response.Close()
                End Sub)
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal values As Dictionary(Of String, String), ByVal folder As String)
        Dim request As HttpListenerRequest = context.Request
        Dim body As String
        context.Response.KeepAlive = False
        context.Response.ContentType = "text/html; charset=utf-8"
        If request.HttpMethod = "POST" Then
            ' SOAPAction: "http://tempuri.org/obbevik/Service1/<operation>"
            Dim action As String = request.Headers("SOAPAction").Trim(""""c)
            Dim operation As String = action.Substring(action.LastIndexOf("/"c) + 1)
            body = "<?xml version=""1.0"" encoding=""utf-8""?>" &
                "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                "<" & operation & "Response xmlns=""http://tempuri.org/obbevik/Service1"">" &
                "<" & operation & "Result>" & SecurityElement.Escape(values(operation)) & "</" & operation & "Result>" &
                "</" & operation & "Response></soap:Body></soap:Envelope>"
            context.Response.ContentType = "text/xml; charset=utf-8"
        ElseIf request.Url.AbsolutePath = "/search" Then
            Dim terms As String = WebUtility.HtmlEncode(request.QueryString("keywords"))
            body = "<html><head><title>Search results for " & terms & "</title></head><body>" &
                "<h1>Search results</h1><p>You searched for: " & terms & "</p></body></html>"
        Else
            Dim page As String = Path.Combine(folder, "pages", Path.GetFileName(request.Url.AbsolutePath))
            If Not File.Exists(page) Then
                context.Response.StatusCode = 404
                Return
            End If
            body = File.ReadAllText(page)
        End If
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(body)
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

End Module
