<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The greeting, logout and reset, through FormMain as the program shows it.
''' </summary>
Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh form per test, with LastUserName emptied in the constructor, so no saved name exists
    ''' unless a test sets one.
    ''' </summary>
    Private ReadOnly _form As New FormMain

    Public Sub New()
        My.Settings.LastUserName = ""
        _form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
    End Sub

    ''' <summary>
    ''' Clicks the main button while Dialogs answers each box in turn. It returns the prompts shown,
    ''' so tests check which questions came and in what order.
    ''' </summary>
    Private Function Greet(ParamArray answers As String()) As List(Of String)
        Using boxes As New Dialogs(answers)
            _form.ButtonMain.PerformClick()
            Return boxes.Asked
        End Using
    End Function

    <Fact>
    Public Sub SavedNameConfirmedIsGreeted()
        My.Settings.LastUserName = "Taro"

        Assert.Equal({"あなたはTaroさんですか？"}, Greet("Yes"))
        Assert.Equal("Taroさんおかえり！", _form.LabelMainMessage.Text)
    End Sub

    <Fact>
    Public Sub SavedNameDeniedAsksNewNameAndKeepsIt()
        My.Settings.LastUserName = "Taro"

        ' Denying the saved name brings the name prompt, and the typed name replaces the saved
        ' one.
        Assert.Equal({"あなたはTaroさんですか？", "あなたのお名前は？"}, Greet("No", "Hanako"))
        Assert.Equal("Hanakoさんおかえり！", _form.LabelMainMessage.Text)
        Assert.Equal("Hanako", My.Settings.LastUserName)
    End Sub

    <Fact>
    Public Sub EmptyAnswerGreetsWithoutName()
        ' With no saved name, only the name prompt appears. An empty answer greets without a name
        ' and saves nothing.
        Assert.Equal({"あなたのお名前は？"}, Greet(""))
        Assert.Equal("おかえり！", _form.LabelMainMessage.Text)
        Assert.Equal("", My.Settings.LastUserName)
    End Sub

    <Fact>
    Public Sub LogoutForgetsSessionNameOnly()
        Greet("Taro")
        ' Logout clears the greeting but keeps LastUserName, so the next greeting asks to confirm
        ' Taro.
        _form.ログアウトToolStripMenuItem.PerformClick()

        Assert.Equal("", _form.LabelMainMessage.Text)
        Assert.Equal({"あなたはTaroさんですか？"}, Greet("Yes"))
    End Sub

    <Fact>
    Public Sub ResetAfterOkClearsSavedData()
        Greet("Taro")
        My.Settings.CardIdNames = New Specialized.StringCollection From {"01-02=Taro"}
        My.Settings.Sendtos = New Specialized.StringCollection From {"id=1,name=a,token=t,url="}

        ' Reset asks first. Cancel changes nothing; OK clears the saved name, card names and
        ' recipients, so the next greeting asks for a name again.
        Using New Dialogs("Cancel")
            _form.リセットToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("Taro", My.Settings.LastUserName)
        Assert.Equal(1, My.Settings.Sendtos.Count)

        Using New Dialogs("OK")
            _form.リセットToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("", My.Settings.LastUserName)
        Assert.Empty(My.Settings.CardIdNames)
        Assert.Empty(My.Settings.Sendtos)
        Assert.Equal({"あなたのお名前は？"}, Greet(""))
    End Sub
End Class
