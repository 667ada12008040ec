''' <summary>
''' One send destination; ToString returns its name, so lists show names.
''' </summary>
Public Class DtoSendto
    Inherits SuperDto
    '送り先名称
    Public name As String

    'token
    Public token As String

    'URL
    Public url As String


    Public Overrides Function ToString() As String
        Return name
    End Function
End Class
