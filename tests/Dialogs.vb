''' <summary>
''' Answers, in order, the modal boxes that the code under test opens on this thread, and keeps
''' their prompts. A message box takes a DialogResult name ("Yes", "No", "OK", "Cancel"); an input
''' box takes the text to type.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Asked As New List(Of String)
    Private ReadOnly _answers As Queue(Of String)
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers As String())
        _answers = New Queue(Of String)(answers)
        AddHandler _timer.Tick, AddressOf Answer
        _timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms
            If Not box.Modal OrElse Not box.Visible OrElse box.DialogResult <> DialogResult.None Then Continue For
            Dim input = box.Controls.OfType(Of TextBox).FirstOrDefault()
            If input Is Nothing Then
                Asked.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.DialogResult = CType([Enum].Parse(GetType(DialogResult), _answers.Dequeue()), DialogResult)
            Else
                Asked.Add(box.Controls.OfType(Of Label).First().Text)
                input.Text = _answers.Dequeue()
                box.DialogResult = DialogResult.OK
            End If
            Return
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
