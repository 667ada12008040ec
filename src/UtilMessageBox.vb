''' <summary>
''' 定型のメッセージボックスを生成するクラス
''' </summary>
Public Class UtilMessageBox
    ''' <summary>
    ''' Caption shown on every dialog of this class.
    ''' </summary>
    Private Const MsgboxTitle = "おかエリ"

    Public Shared Sub OkOnly(message As String)
        MsgBox(message, MsgBoxStyle.OkOnly, MsgboxTitle)
    End Sub

    ''' <summary>
    ''' True only when Yes is pressed.
    ''' </summary>
    Public Shared Function YesNo(message As String) As Boolean
        Return MsgBox(message, MsgBoxStyle.YesNo, MsgboxTitle) = MsgBoxResult.Yes
    End Function

    ''' <summary>
    ''' True only when OK is pressed.
    ''' </summary>
    Public Shared Function OkCancel(message As String) As Boolean
        Return MsgBox(message, MsgBoxStyle.OkCancel, MsgboxTitle) = MsgBoxResult.Ok
    End Function

    ''' <summary>
    ''' Returns the typed text, or an empty string when the box is cancelled.
    ''' </summary>
    Public Shared Function Text(message As String) As String
        Return InputBox(message, MsgboxTitle)
    End Function
End Class
