' Downloads the text of a fixed spreadsheet address with a plain GET request and pulls out the
' first token enclosed in 【 and 】. The read method returns the whole response body as UTF-8 text.
' The readToken method cuts the token out of that text.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class LogicGoogleDrive

    ' 文字コード
    Dim _enc As Encoding = Encoding.GetEncoding("UTF-8")

    Public Sub New()
    End Sub

    ''' <summary>
    ''' トークンを読み込む
    ''' </summary>
    Friend Function readToken() As String
        Try
            Dim content As String = read()
            ' For example, in "ab【xyz】c" the start is 3 and the closing bracket is at 6, so the
            ' length is 3 and the result is "xyz".
            Dim start As Integer = content.IndexOf("【") + 1
            Dim len As Integer = content.IndexOf("】", start) - start
            Dim token As String = content.Substring(start, len)
            Return token
        Catch ex As Exception
            ' Any failure, including a missing closing bracket or a failed download, returns the
            ' Integer 0, which Visual Basic converts to the string "0".
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' GoogleDriveから読み込む
    ''' </summary>
    Friend Function read() As String
        ' request to url.
        Dim webReq As WebRequest = WebRequest.Create("https://docs.google.com/spreadsheets/d/YOUR_SPREADSHEET_ID/edit?usp=sharing")

        ' request method is get.
        webReq.Method = "GET"

        ' request contents is x-www-form-urlencoded.
        webReq.ContentType = "application/x-www-form-urlencoded"

        Dim writeStream As Stream = Nothing
        Dim respStream As Stream = Nothing
        Dim respStreamReader As StreamReader = Nothing
        Try
            ' get response.
            Dim webResp As WebResponse = webReq.GetResponse()
            respStream = webResp.GetResponseStream()
            respStreamReader = New StreamReader(respStream, _enc)

            Return respStreamReader.ReadToEnd()
        Catch ex As Exception
            Throw ex
        Finally
            ' close response.
            If Not writeStream Is Nothing Then writeStream.Close()
            ' Closing the reader also closes the response stream it wraps.
            If Not respStreamReader Is Nothing Then respStreamReader.Close()
        End Try
    End Function
End Class
