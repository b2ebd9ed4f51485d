' Stand-in for Google web search, for running Backlinks Warrior where Google can't be reached.
' Usage: mono GoogleStandIn.exe [--port 8080] [--block-after N]; then start the program with
' http_proxy=http://127.0.0.1:PORT so that its requests to www.google.com come here.
Imports System.IO
Imports System.Threading

Module Program

    Sub Main(ByVal args As String())
        Dim port As Integer = 8080
        Dim blockAfter As Integer = -1
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--block-after" Then blockAfter = CInt(args(i + 1))
        Next
        Dim server As New SearchServer(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "corpus.txt"))
        server.BlockAfter = blockAfter
        server.Start()
        Console.WriteLine("Google stand-in on port {0}: run the program with http_proxy=http://127.0.0.1:{0}", port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
