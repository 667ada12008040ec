''' <summary>
''' Greets the user by a remembered name and keeps the last name in the application settings, so a
''' later session can offer it again. The main button resolves the name by confirming the saved one
''' or asking for a new one, then shows the greeting. Logout forgets only the name in memory, while
''' reset also clears the saved name and both saved collections. The card, message and notification
''' menus open their own dialogs.
''' </summary>
Public Class FormMain

    ''' <summary>
    ''' バージョン
    ''' </summary>
    Public Const VERSION As String = "0.0.1"
    ' ユーザー名
    Dim _userName As String = ""

    ''' <summary>
    ''' One instance is created with the form and passed to both the message and notification
    ''' dialogs, so they share it.
    ''' </summary>
    Dim _logicLine As LogicLine = New LogicLine

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Common.FormNewCommon(Me)
    End Sub


    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        resetMessage()
    End Sub

    ''' <summary>
    ''' 「ただいま！」ボタンクリックイベント
    ''' </summary>
    Private Sub ButtonMain_Click(sender As Object, e As EventArgs) Handles ButtonMain.Click

        ' ユーザー名がセットされていない場合
        If String.IsNullOrEmpty(_userName) Then

            ' 前回のユーザー名が存在する場合
            If Not String.IsNullOrEmpty(My.Settings.LastUserName) Then

                ' The saved name is used only when the user confirms it. Declining falls through
                ' to the name prompt below.
                If UtilMessageBox.YesNo("あなたは" + My.Settings.LastUserName + "さんですか？") Then
                    _userName = My.Settings.LastUserName
                End If
            End If

            ' 名前が Nothing の場合
            If String.IsNullOrEmpty(_userName) Then
                ' ユーザー名を登録
                _userName = UtilMessageBox.Text("あなたのお名前は？")
            End If

            ' ユーザー名をセット
            If Not String.IsNullOrEmpty(_userName) Then
                ' A blank answer leaves the saved name unchanged, so the next click asks again.
                My.Settings.LastUserName = _userName
            End If
        End If

        ' メッセージを組み立てて表示
        Dim _message As String = ""
        ' For example, the name "Taro" gives "Taroさんおかえり！", and with no name only "おかえり！" is
        ' shown.
        If Not String.IsNullOrEmpty(_userName) Then
            _message = _userName & "さん"
        End If
        _message = _message & "おかえり！"
        LabelMainMessage.Text = _message

    End Sub


    Private Sub ログアウトToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ログアウトToolStripMenuItem.Click
        ' Only the name in memory is cleared. The saved last name stays, so the next click offers
        ' it for confirmation.
        _userName = Nothing
        resetMessage()
    End Sub


    Private Sub リセットToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles リセットToolStripMenuItem.Click
        ' メッセージボックス（キャンセルボタンつき）
        If UtilMessageBox.OkCancel("保存されているお名前などをリセットします。") Then
            _userName = Nothing
            My.Settings.LastUserName = ""
            My.Settings.CardIdNames = New Specialized.StringCollection
            My.Settings.Sendtos = New Specialized.StringCollection
        End If
        ' The label is cleared whether or not the reset is confirmed.
        resetMessage()
    End Sub

    Private Sub resetMessage()
        LabelMainMessage.Text = ""
    End Sub

    Private Sub ICカードToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ICカードToolStripMenuItem.Click
        My.Forms.FormPaSoRi.ShowDialog()
    End Sub


    ''' <summary>
    ''' メッセージメニュー押下
    ''' </summary>
    Private Sub メッセージToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles メッセージToolStripMenuItem.Click
        Dim _formMessage As FormMessage = New FormMessage(_logicLine)
        _formMessage.ShowDialog()
        ' A new dialog is made on each click and disposed once ShowDialog returns.
        _formMessage.Dispose()
    End Sub


    Private Sub LINEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LINEToolStripMenuItem.Click
        Dim _formLineNotify As New FormLineNotify(_logicLine)
        _formLineNotify.ShowDialog()
        _formLineNotify.Dispose()
    End Sub
End Class
