' Stand-in for the kidturns.example website, which can't be had here. It serves the files under a
' folder (site/ beside it) by the request's path, on a port of this machine, to the requests that the
' program sends it as its proxy (http_proxy), and writes each request it serves to the console.
' Usage: KidTurnsSite.exe FOLDER PORT
Module KidTurnsSite

    Sub Main(ByVal args() As String)
        Dim sRoot As String = args(0)
        Dim listener As New HttpListener
        ' Mono takes a proxied request (GET http://host/path) only on a wildcard prefix.
        listener.Prefixes.Add("http://*:" & args(1) & "/")
        listener.Start()
        Console.WriteLine("Serving " & Path.GetFullPath(sRoot) & " on port " & args(1))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim sFile As String = Path.Combine(sRoot, context.Request.Url.AbsolutePath.TrimStart("/"c))
            If File.Exists(sFile) Then
                Dim bytes() As Byte = File.ReadAllBytes(sFile)
                context.Response.ContentLength64 = bytes.Length
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            Else
                context.Response.StatusCode = 404
            End If
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.RawUrl & " " & context.Response.StatusCode)
            context.Response.Close()
        Loop
    End Sub

End Module
