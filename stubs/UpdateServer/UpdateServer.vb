''' <summary>
''' Stand-in for the update server: answers GET /latestversion.txt with VERSION::URL on 127.0.0.1.
''' Usage: mono UpdateServer.exe VERSION::URL [PORT]
''' </summary>
Module UpdateServer

    Sub Main(ByVal Args As String())
        Dim Reply As Byte() = Text.Encoding.UTF8.GetBytes(Args(0))
        Dim Port As String = If(Args.Length > 1, Args(1), "8931")
        Dim Listener As New Net.HttpListener
        Listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", Port))
        Listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:{0}", Port)
        Do
            Dim Context As Net.HttpListenerContext = Listener.GetContext()
            Console.WriteLine("{0} {1}", Context.Request.HttpMethod, Context.Request.Url.AbsolutePath)
            If Context.Request.HttpMethod = "GET" AndAlso Context.Request.Url.AbsolutePath = "/latestversion.txt" Then
                Context.Response.OutputStream.Write(Reply, 0, Reply.Length)
            Else
                Context.Response.StatusCode = 404
            End If
            Context.Response.Close()
        Loop
    End Sub

End Module
