''' <summary>
''' 全フォーム共通の処理
''' </summary>
Module Common

    ''' <summary>
    ''' InitializeComponent() の後で呼ぶ、全フォーム共通の初期化。タイトルにバージョンを付ける。
    ''' </summary>
    Public Sub FormNewCommon(form As Form)
        form.Text = form.Text & " Ver." & FormMain.VERSION
    End Sub

End Module
