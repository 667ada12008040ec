Public Class FormLineNotify
    Private _logicLine As LogicLine

    Public Sub New(logicLine As LogicLine)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        Common.FormNewCommon(Me)

        _logicLine = logicLine

    End Sub
    Private Sub FormMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

    End Sub
End Class
