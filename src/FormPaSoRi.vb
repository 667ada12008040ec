''' <summary>
''' Reads a card ID through LogicWinscard and matches it to a person's name. It reads once when the
''' form loads and again on each button click. Names are kept in the settings as "cardId=name"
''' entries. An unknown ID is registered after asking who owns the card, and the label reports the
''' outcome.
''' </summary>
Public Class FormPaSoRi

    Private _winscard As LogicWinscard

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Common.FormNewCommon(Me)
    End Sub

    Private Sub FormPaSoRi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The reader is created on load, before the first read, because readCard uses it.
        _winscard = New LogicWinscard
        readCard()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        readCard()
    End Sub

    Private Sub readCard()

        ' ICカード番号と名前を保存するコレクション
        If My.Settings.CardIdNames Is Nothing Then
            My.Settings.CardIdNames = New System.Collections.Specialized.StringCollection
        End If

        Dim _result As Winscardresult = New Winscardresult
        Try
            ' 処理実行
            _winscard.execute(_result)

            ' 名前
            Dim _name As String = Nothing

            ' カードID
            If Not String.IsNullOrEmpty(_result.cardId) Then
                ' コレクションに登録されているカード情報から名前を検索
                For Each cardIdName As String In My.Settings.CardIdNames
                    ' The ID is the text before the first "=", so "0123=Hanako" maps to Hanako.
                    ' The loop does not stop at a match, so with duplicate IDs the last entry
                    ' wins.
                    If Not String.IsNullOrEmpty(cardIdName) AndAlso cardIdName.Contains("=") Then
                        Dim cardId As String = cardIdName.Substring(0, cardIdName.IndexOf("="))
                        If cardId.Equals(_result.cardId) Then
                            _name = cardIdName.Substring(cardIdName.IndexOf("=") + 1)
                        End If
                    End If
                Next

                ' 検索に失敗（つまりカードIDが登録されていない）場合
                If String.IsNullOrEmpty(_name) Then
                    ' 名前を確認
                    _name = UtilMessageBox.Text("どなたのカードですか？")
                    ' A blank answer stores the card ID as the name, so the same card is not asked
                    ' about again.
                    If String.IsNullOrEmpty(_name) Then
                        ' 名前が取得できない場合はカードIDで代用
                        _name = _result.cardId
                    End If
                    ' 登録
                    My.Settings.CardIdNames.Add(_result.cardId & "=" & _name)
                End If

                ' ラベルに反映
                Label1.Text = _name & "さんのICカードを読み取りました"
            Else
                Label1.Text = "ICカードを読み取れません"
            End If
        Catch ex As Exception
            ' Any exception, including one from execute, shows the same message as an empty card
            ' ID.
            Console.WriteLine(ex.ToString())
            Label1.Text = "ICカードを読み取れません"
        End Try
    End Sub

End Class
