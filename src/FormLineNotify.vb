''' <summary>
''' Form for keeping a list of send-to entries (name, token, URL) and trying a token out through the
''' LogicLine passed to the constructor. Load fills the combo box from DaoSendto and locks the
''' inputs; New opens the fields, Select copies a chosen entry into them, and Register and Delete
''' write through DaoSendto and then rerun Load. The chosen entry is held in _selected, which Delete
''' relies on.
''' </summary>
Public Class FormLineNotify
    Private _logicLine As LogicLine

    ' 「選択」で選ばれた送り先
    Private _selected As DtoSendto

    Public Sub New(logicLine As LogicLine)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' Runs after InitializeComponent so the shared setup sees the created controls.
        Common.FormNewCommon(Me)

        _logicLine = logicLine

    End Sub
    ''' <summary>
    ''' Also called directly after Register and Delete to return to the opening state; the text
    ''' boxes keep their text, only disabled.
    ''' </summary>
    Private Sub FormLineNotify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        resetComb()
        TextBoxName.Enabled = False
        TextBoxToken.Enabled = False
        TextBoxUrl.Enabled = False
        ButtonDelete.Enabled = False
        ButtonTest.Enabled = False
        ButtonReg.Enabled = False
    End Sub

    Private Sub resetComb()
        ' Clearing first keeps repeated calls from listing any recipient twice.
        ComboBoxSendTo.Items.Clear()
        Dim dao As DaoSendto = New DaoSendto
        Dim dto As DtoSendto = New DtoSendto
        Dim sendtoList As List(Of DtoSendto) = dao.getItem(dto)
        For Each item As DtoSendto In sendtoList
           ' The object itself is stored; with no DisplayMember set, the box shows its ToString
           ' text.
           ComboBoxSendTo.Items.Add(item)
        Next
    End Sub
    Private Sub ButtonNew_Click(sender As Object, e As EventArgs) Handles ButtonNew.Click
        TextBoxName.Text = ""
        TextBoxToken.Text = ""
        TextBoxUrl.Text = ""
        TextBoxName.Enabled = True
        TextBoxToken.Enabled = True
        TextBoxUrl.Enabled = True
        ButtonReg.Enabled = True
        ButtonTest.Enabled = True
    End Sub

    ''' <summary>
    ''' 「登録」：入力内容を新しい送り先として保存し、開いたときの状態に戻す
    ''' </summary>
    Private Sub ButtonReg_Click(sender As Object, e As EventArgs) Handles ButtonReg.Click
        Dim dto As DtoSendto = New DtoSendto
        dto.name = TextBoxName.Text
        dto.token = TextBoxToken.Text
        dto.url = TextBoxUrl.Text
        Dim dao As DaoSendto = New DaoSendto
        dao.addItem(dto)
        ' Reusing Load reloads the list so the new entry appears, and locks the inputs again.
        FormLineNotify_Load(sender, e)
    End Sub

    ''' <summary>
    ''' 「選択」：選ばれた送り先を表示する。何も選ばれていなければ何もしない
    ''' </summary>
    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        If ComboBoxSendTo.SelectedItem Is Nothing Then Exit Sub
        ' Fields stay disabled here, so the shown entry is read-only; _selected keeps it for
        ' Delete even if the combo selection changes.
        _selected = DirectCast(ComboBoxSendTo.SelectedItem, DtoSendto)
        TextBoxName.Text = _selected.name
        TextBoxToken.Text = _selected.token
        TextBoxUrl.Text = _selected.url
        ButtonDelete.Enabled = True
        ButtonTest.Enabled = True
    End Sub

    ''' <summary>
    ''' 「削除」：確認のうえ、選択した送り先を削除して開いたときの状態に戻す
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        ' Delete is enabled only by Select, so _selected is set when this runs.
        If UtilMessageBox.OkCancel(_selected.name & "を削除します。") Then
            Dim dao As DaoSendto = New DaoSendto
            dao.deleteItem(_selected)
            FormLineNotify_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' 「試す」：入力されたアクセストークンでテストメッセージを送り、結果を知らせる
    ''' </summary>
    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        Try
            ' Uses whatever token is in the box, typed after New or filled by Select; any
            ' exception is shown only as a failure message.
            _logicLine.sendMessage(TextBoxToken.Text, "おかエリからのテストです。")
            UtilMessageBox.OkOnly("おくりました。")
        Catch ex As Exception
            UtilMessageBox.OkOnly("しっぱいしました。")
        End Try
    End Sub
End Class
