' Sends a text message through the LogicLine supplied by the caller to a destination picked from a
' combo box. On load the combo is filled with the items DaoSendto.getItem returns for a new
' DtoSendto condition. Sending uses the selected item's token.
Partial Public Class FormMessage
    Private _logicLine As LogicLine

    Public Sub New(logicLine As LogicLine)

        ' この呼び出しは、Windows フォーム デザイナに必要です。
        InitializeComponent()
        FormNewCommon(Me)

        _logicLine = logicLine

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub FormMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        resetComb()
    End Sub

    Private Sub resetComb()
        ComboBoxSendTo.Items.Clear()

        Dim daoSendto = New DaoSendto()
        Dim cnd = New DtoSendto()
        Dim items = daoSendto.getItem(cnd)

        For Each item In items
            ComboBoxSendTo.Items.Add(item)
        Next
    End Sub

    Private Sub ButtonSendMessage_Click(sender As Object, e As EventArgs) Handles ButtonSendMessage.Click
        ' With nothing selected nothing is sent. The cast below relies on every combo item being a
        ' DtoSendto, as resetComb adds them.
        If ComboBoxSendTo.SelectedItem Is Nothing Then Exit Sub
        Dim token = DirectCast(ComboBoxSendTo.SelectedItem, DtoSendto).token
        _logicLine.sendMessage(token, TextBoxSendMessage.Text)
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("「オプション」>「LINE」から追加できます。")
    End Sub

End Class
