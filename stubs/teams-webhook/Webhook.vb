' Stand-in for the MS Teams workflow webhook that the error log window posts its adaptive card to:
' listens on the prefix given (default http://127.0.0.1:8316/), prints each request's method, path
' and JSON body, and answers 200.
Module Webhook
    Sub Main(args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:8316/")
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("Teams webhook stand-in listening on " & prefix)
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Using reader As New IO.StreamReader(context.Request.InputStream, Text.Encoding.UTF8)
                Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.PathAndQuery)
                Console.WriteLine(reader.ReadToEnd())
            End Using
            context.Response.StatusCode = 200
            context.Response.Close()
        Loop
    End Sub
End Module
