''' <summary>
''' Form that, on a button click, hands the destination and message text boxes to
''' LogicLine.sendMessage, then plays a sound and shows a success or failure notice in Labelメッセージ.
''' </summary>
Public Class FormLine

    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        Common.FormNewCommon(Me)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim logic As LogicLine = New LogicLine
        ' Any exception from sending is caught, so a failed send plays the Hand sound and shows
        ' the failure text instead of reaching the form's caller.
        Try
            logic.sendMessage(Textおくりさき.Text, Textメッセージ.Text)
            Media.SystemSounds.Asterisk.Play()
            Labelメッセージ.Text = "おくりました。"
        Catch ex As Exception
            Media.SystemSounds.Hand.Play()
            Labelメッセージ.Text = "しっぱいしました。"
        End Try
    End Sub

    Private Sub Textおくりさき_TextChanged(sender As Object, e As EventArgs) Handles Textおくりさき.TextChanged

    End Sub
End Class
