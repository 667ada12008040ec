Namespace My
    ' 次のイベントは MyApplication に対して利用できます:
    ' Startup: アプリケーションが開始されたとき、スタートアップ フォームが作成される前に発生します。
    Partial Friend Class MyApplication

        ''' <summary>
        ''' コマンドライン引数（たとえば select）があれば、FormMainSelect をメイン フォームにする。
        ''' 引数がなければ FormMain のまま。
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then
                Me.MainForm = Global.galriza.FormMainSelect
            End If
        End Sub
    End Class
End Namespace
