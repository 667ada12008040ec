''' <summary>
''' Base record; id is the key that SuperDao numbers and matches on.
''' </summary>
Public Class SuperDto
    Public id As Integer
End Class
