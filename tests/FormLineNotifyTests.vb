Imports System.Collections.Specialized

''' <summary>
''' オプション > LINE: adding, choosing, deleting and trying recipients.
''' </summary>
Public Class FormLineNotifyTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds this class afresh for each test, so every test gets a new form and the single
    ''' stored recipient below.
    ''' </summary>
    Private ReadOnly _form As New FormLineNotify(New LogicLine)

    Public Sub New()
        ' Set before Show, so the recipient is already in the settings when the form appears.
        My.Settings.Sendtos = New StringCollection From {"id=1,name=じいじ,token=t1,url="}
        _form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
    End Sub

    Private Function Listed(combo As ComboBox) As String()
        Return combo.Items.Cast(Of Object).Select(Function(item) item.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub AddedRecipientIsKeptAndOfferedForMessages()
        ' ButtonNew starts an empty entry. Registering stores it with the next id, lists it, and
        ' leaves ButtonReg disabled.
        _form.ButtonNew.PerformClick()
        _form.TextBoxName.Text = "ばあば"
        _form.TextBoxToken.Text = "t2"
        _form.ButtonReg.PerformClick()

        Assert.Equal({"じいじ", "ばあば"}, Listed(_form.ComboBoxSendTo))
        Assert.False(_form.ButtonReg.Enabled)
        Assert.Equal("id=2,name=ばあば,token=t2,url=", My.Settings.Sendtos(1))
        ' A FormMessage opened afterwards reads the same settings, so it offers the new recipient
        ' too.
        Using message As New FormMessage(New LogicLine)
            message.Show()
            Assert.Equal({"じいじ", "ばあば"}, Listed(message.ComboBoxSendTo))
        End Using
    End Sub

    <Fact>
    Public Sub ChosenRecipientIsShownAndDeletedAfterOk()
        ' With nothing chosen, Select leaves Delete disabled. Choosing the first entry fills its
        ' token.
        _form.ButtonSelect.PerformClick()
        Assert.False(_form.ButtonDelete.Enabled)

        _form.ComboBoxSendTo.SelectedIndex = 0
        _form.ButtonSelect.PerformClick()
        Assert.Equal("t1", _form.TextBoxToken.Text)

        ' Delete asks first. Cancel keeps the line, and OK removes it from both the settings and
        ' the combo box.
        Using New Dialogs("Cancel")
            _form.ButtonDelete.PerformClick()
        End Using
        Assert.Equal(1, My.Settings.Sendtos.Count)

        Using New Dialogs("OK")
            _form.ButtonDelete.PerformClick()
        End Using
        Assert.Empty(My.Settings.Sendtos)
        Assert.Empty(_form.ComboBoxSendTo.Items)
    End Sub

    <Fact>
    Public Sub TrySendsATestMessageAndSaysHowItWent()
        ' Test sends to the token typed, not to a stored recipient. The server accepts only good,
        ' so bad gets the failure message.
        Using server As New LineNotifyServer("good")
            _form.ButtonNew.PerformClick()
            _form.TextBoxToken.Text = "good"
            Using boxes As New Dialogs("OK")
                _form.ButtonTest.PerformClick()
                Assert.Equal({"おくりました。"}, boxes.Asked)
            End Using
            Assert.Single(server.Received(1))

            _form.TextBoxToken.Text = "bad"
            Using boxes As New Dialogs("OK")
                _form.ButtonTest.PerformClick()
                Assert.Equal({"しっぱいしました。"}, boxes.Asked)
            End Using
        End Using
    End Sub
End Class
