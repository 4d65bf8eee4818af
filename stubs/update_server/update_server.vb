' Stand-in for the update server that main_frm.readUpdate and DoUpdate ask, on loopback. It
' answers the version request (a path ending in ".cgi") with the newest version on the first line
' and the change log lines after it, and any other path with the setup file, with its
' Content-Length. Start it as: update_server <port> <newest version> <setup file> [change log line ...]
Module update_server
    Public Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("listening on http://127.0.0.1:" & args(0) & "/")
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim data() As Byte
            If context.Request.Url.AbsolutePath.EndsWith(".cgi") Then
                data = Text.Encoding.UTF8.GetBytes(args(1) & String.Concat(args.Skip(3).Select(Function(line) vbLf & line)))
            Else
                data = IO.File.ReadAllBytes(args(2))
            End If
            context.Response.ContentLength64 = data.Length
            context.Response.OutputStream.Write(data, 0, data.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
