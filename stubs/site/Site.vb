' Stand-in for the leboncoin.fr site (a server that can't be had here), reached through http_proxy.
' For a leboncoin.fr host it builds the search page from a plain text file of ads, one a line, read
' on each request: the lines that hold the URL's q, in any case (all of them when there is none).
' Any other host gets 404 Not Found. Usage: site.exe PORT ADS_FILE
Module Site

    Sub Main(args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("leboncoin.fr stand-in on port " & args(0) & ", ads from " & args(1))
        Do
            Dim context = listener.GetContext()
            Dim page = "Not Found"
            If context.Request.Url.Host.EndsWith("leboncoin.fr") Then
                Dim q = If(context.Request.QueryString("q"), "")
                page = "<html><body><ul class=""listing_thumbs"">"
                For Each ad In IO.File.ReadAllLines(args(1))
                    If ad.IndexOf(q, StringComparison.OrdinalIgnoreCase) >= 0 Then page &= "<li>" & WebUtility.HtmlEncode(ad) & "</li>"
                Next
                page &= "</ul><table class=""google""></table></body></html>"
            Else
                context.Response.StatusCode = 404
            End If
            Dim body = Text.Encoding.UTF8.GetBytes(page)
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
