''' <summary>
''' Launcher menu: each button hides this menu, shows one working form modally, disposes it after it
''' closes, then closes the menu and ends the program.
''' </summary>
Public Class FormMainSelect
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナに必要です。
        InitializeComponent()
        FormNewCommon(Me)

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Private Sub Buttonカメラ_Click(sender As Object, e As EventArgs) Handles Buttonカメラ.Click
        Me.Hide()

        Dim form = New FormCamera()
        form.ShowDialog()
        form.Dispose()

        ' The End statement after Close stops the whole process, so the menu never reappears.
        Me.Close()
        End
    End Sub

    Private Sub Buttonライン_Click(sender As Object, e As EventArgs) Handles Buttonライン.Click

        Me.Hide()

        Dim form = New FormLine()
        form.ShowDialog()
        form.Dispose()

        Me.Close()
        End
    End Sub
End Class
