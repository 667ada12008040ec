' Stand-in for the LINE Notify server, which can't be had here. A small HttpListener on this machine
' that takes what LogicLine sends: POST <address>notify with "Authorization: Bearer <token>" and the
' form field message. Only the tokens it is started with are accepted; an accepted message is printed
' as "<token>: <message>" in UTF-8 and answered 200, any other token is answered 401.
'
' Usage: LineNotify.exe <address, such as http://localhost:8080/api/> <token> [<token> ...]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web

Module Program

    Sub Main(args As String())
        Dim tokens = args.Skip(1).ToList()
        Console.OutputEncoding = New UTF8Encoding(False)
        Using listener As New HttpListener
            listener.Prefixes.Add(args(0))
            listener.Start()
            Console.WriteLine("listening on " & args(0))
            Do
                Dim context = listener.GetContext()
                Dim request = context.Request
                Dim status As Integer
                Dim auth = If(request.Headers("Authorization"), "")
                Dim token = If(auth.StartsWith("Bearer "), auth.Substring("Bearer ".Length), "")
                If request.HttpMethod <> "POST" OrElse Not request.Url.AbsolutePath.EndsWith("/notify") Then
                    status = 404
                ElseIf Not tokens.Contains(token) Then
                    status = 401
                Else
                    Dim form = HttpUtility.ParseQueryString(New StreamReader(request.InputStream, Encoding.UTF8).ReadToEnd(), Encoding.UTF8)
                    Console.WriteLine(token & ": " & form("message"))
                    status = 200
                End If
                Dim body = Encoding.UTF8.GetBytes("{""status"":" & status & ",""message"":""" & If(status = 200, "ok", "error") & """}")
                context.Response.StatusCode = status
                context.Response.ContentType = "application/json;charset=UTF-8"
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            Loop
        End Using
    End Sub

End Module
