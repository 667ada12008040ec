' Posts text messages and image files to a web API whose base URL is the LineApiUrl setting, and
' queries its status endpoint, printing each response body to the console. sendMessage stores the
' token in _accessToken and hands a URL-encoded form to send. status and sendImage reuse whatever
' token the last sendMessage stored, so before any sendMessage they send a Bearer header with no
' token. sendImage builds its own multipart body and streams the file in chunks.
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Net

Public Class LogicLine

    Dim _accessToken As String

    Dim _enc As Encoding = Encoding.GetEncoding("UTF-8")


    Friend Sub status()
        send("status", "application/x-www-form-urlencoded", "GET")
    End Sub

    Friend Sub sendMessage(ByVal token As String, ByVal message As String)

        _accessToken = token
        ' UrlEncode with UTF-8 turns every non-ASCII character into %XX escapes and spaces into
        ' '+', so the result is pure ASCII and the ASCII byte conversion below loses nothing; "a
        ' b" becomes "a+b".
        Dim data As String = "inlang=ja" + "&message=" + HttpUtility.UrlEncode(message, _enc)
        Dim postDataBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(data)

        send("notify", "application/x-www-form-urlencoded", "POST", postDataBytes)
    End Sub

    ''' <summary>
    ''' The command name is appended to the base URL. For POST, postDataBytes must be given, because
    ''' its length sets ContentLength and its bytes are written before the response is read. Closing
    ''' the reader also closes the response stream.
    ''' </summary>
    Private Sub send(ByVal cmd As String, ByVal contentType As String, ByVal method As String, Optional ByVal postDataBytes() As Byte = Nothing)
        Dim req As WebRequest = WebRequest.Create(My.Settings.LineApiUrl + cmd)

        req.Method = method
        req.ContentType = contentType
        If method = "POST" Then
            req.ContentLength = postDataBytes.Length
        End If
        req.Headers("Authorization") = "Bearer " + _accessToken

        Dim res As WebResponse
        Dim reqStream As Stream = Nothing
        Dim resStream As Stream = Nothing
        Dim reader As StreamReader = Nothing


        Try
            If method = "POST" Then
                reqStream = req.GetRequestStream()
                reqStream.Write(postDataBytes, 0, postDataBytes.Length)
            End If
            res = req.GetResponse()
            resStream = res.GetResponseStream()
            reader = New StreamReader(resStream, _enc)

            Console.WriteLine(reader.ReadToEnd())
            ' Only the status call prints the rate-limit headers; a header missing from the
            ' response prints as just its label.
            If cmd = "status" Then
                Console.WriteLine("1時間に可能なAPI callの上限回数:" + res.Headers.Get("X-RateLimit-Limit"))
                Console.WriteLine("API callが可能な残りの回数:" + res.Headers.Get("X-RateLimit-Remaining"))
                Console.WriteLine("1時間に可能なImage uploadの上限回数:" + res.Headers.Get("X-RateLimit-ImageLimit"))
                Console.WriteLine("Image uploadが可能な残りの回数:" + res.Headers.Get("X-RateLimit-ImageRemaining"))
                Console.WriteLine("リセットされる時刻 (UTC):" + res.Headers.Get("X-RateLimit-Reset"))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If reqStream IsNot Nothing Then
                reqStream.Close()
            End If
            If reader IsNot Nothing Then
                reader.Close()
            End If
        End Try
    End Sub


    Friend Sub sendImage(ByVal fileInfo As FileInfo)
        Dim cmd As String = "notify"
        Dim filepath = fileInfo.FullName
        Dim filename As String = Path.GetFileName(filepath)

        Dim url As String = My.Settings.LineApiUrl + cmd
        Dim enc As Encoding = Encoding.GetEncoding("UTF-8")

        'バウンダリー
        Dim boundary As String = Environment.TickCount.ToString()

        'HttpWebRequestの作成
        Dim req As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)

        'ヘッダーの設定
        req.Method = "POST"
        ' The boundary is the tick count as digits; each part below starts with "--" plus it, and
        ' the body ends with "--", the boundary and "--".
        req.ContentType = "multipart/form-data; boundary=" & boundary
        req.Headers("Authorization") = "Bearer " + _accessToken


        '送信データの作成
        Dim postData As String = ""
        Dim boundaryBytes As Byte()


        '始めの部分
        postData =
        "--" & boundary & ControlChars.CrLf & "Content-Disposition: form-data; name=""message""" & ControlChars.CrLf & _
        ControlChars.CrLf & "TEST" & ControlChars.CrLf & _
        "--" & boundary & ControlChars.CrLf & _
        "Content-Disposition: form-data; name=""imageFile""" & "; filename=""" & filename & """" & ControlChars.CrLf & _
        "Content-Type: application/octet-stream" & ControlChars.CrLf & _
        "Content-Transfer-Encoding: binary" & ControlChars.CrLf & ControlChars.CrLf
        ' The head holds a message field and the header of the imageFile part, encoded as UTF-8 so
        ' a non-ASCII filename keeps its bytes.
        boundaryBytes = enc.GetBytes(postData)

        '終わりの部分
        postData = ControlChars.CrLf & "--" & boundary & "--" & ControlChars.CrLf
        ' ContentLength, set next, is head plus tail plus file size, which must equal the bytes
        ' actually written; the loop writes the whole file between head and tail.
        Dim endBytes As Byte() = enc.GetBytes(postData)

        '入力ファイルを開く
        Dim fs As New FileStream(filepath, FileMode.Open, FileAccess.Read)

        'ContentLengthを設定しておく
        req.ContentLength = boundaryBytes.Length + endBytes.Length + fs.Length

        '送信するデータを書き込み
        Dim reqStream As Stream = req.GetRequestStream()

        '始めの部分を送信
        reqStream.Write(boundaryBytes, 0, boundaryBytes.Length)

        'ファイルを送信
        Dim readBytes As Integer = 0
        ' Declares indices 0 to 4096, so each read takes up to 4097 bytes; Read returns 0 only at
        ' end of file, which ends the loop.
        Dim buffer(4096) As Byte
        Do
            '1つのデータを送る
            '一度に送るバイト数
            readBytes = fs.Read(buffer, 0, buffer.Length)

            If readBytes = 0 Then
                Exit Do
            End If

            'ファイルからの送信
            reqStream.Write(buffer, 0, readBytes)
        Loop
        fs.Close()

        '終わりの部分を送信
        reqStream.Write(endBytes, 0, endBytes.Length)
        ' The request stream is closed before GetResponse is called, which completes the body.
        reqStream.Close()

        '応答を受け取る
        Dim resStream As Stream = CType(req.GetResponse(), HttpWebResponse).GetResponseStream()
        Dim sr As New StreamReader(resStream, enc)
        '必要ならば、受信された文字列をデコードまたは解釈する
        Console.WriteLine(sr.ReadToEnd())
        sr.Close()
    End Sub
End Class
