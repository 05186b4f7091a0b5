' Stand-in for the vendor's web sites (the *.example hosts that the program opens), which this
' machine cannot reach: a small HTTP server that the program reaches as its proxy through the
' http_proxy setting. It serves a folder of plain pages, one sub-folder per host, index.html for
' a folder, and a real 404 for anything missing.
' Usage: mono SiteServer.exe <folder> <port>
Imports System.IO
Imports System.Net

Module SiteServer

    Sub Main(ByVal args() As String)
        Dim root As String = Path.GetFullPath(args(0))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://+:" & args(1) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim asked As Uri = context.Request.Url
            Dim page As String = Path.GetFullPath(Path.Combine(root, asked.Host.ToLowerInvariant, Uri.UnescapeDataString(asked.AbsolutePath).TrimStart("/"c)))
            If Directory.Exists(page) Then page = Path.Combine(page, "index.html")
            Dim body() As Byte
            If page.StartsWith(root & Path.DirectorySeparatorChar) AndAlso File.Exists(page) Then
                body = File.ReadAllBytes(page)
                context.Response.ContentType = If(page.EndsWith(".html"), "text/html", "text/plain")
            Else
                context.Response.StatusCode = 404
                context.Response.ContentType = "text/html"
                body = Text.Encoding.UTF8.GetBytes("<html><head><title>404 Not Found</title></head><body>Not found: " & WebUtility.HtmlEncode(asked.ToString) & "</body></html>")
            End If
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
