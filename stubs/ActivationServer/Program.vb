' Stand-in for the launcher's activation (licence) server, to try the activation window here. It
' listens on the http://127.0.0.1:PORT/ prefix given as its argument and refuses every code: each
' GET <prefix><code> is answered {"status":"error","message":"..."} with a message naming the code.
Imports System.Net
Imports System.Text
Imports System.Text.Json

Module Program
    Sub Main(args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(args(0))
        listener.Start()
        Dim root = New Uri(args(0)).AbsolutePath
        Console.WriteLine("Activation server stand-in listening on " & args(0))
        Do
            Dim context = listener.GetContext()
            Dim code = Uri.UnescapeDataString(context.Request.RawUrl.Substring(root.Length))
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.RawUrl)
            Dim answer As New Dictionary(Of String, String) From {
                {"status", "error"},
                {"message", "the code " & code & " is not accepted by this server."}
            }
            Dim body = Encoding.UTF8.GetBytes(JsonSerializer.Serialize(answer))
            context.Response.ContentType = "application/json"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
