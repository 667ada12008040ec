Imports System.Collections.ObjectModel
Imports System.Collections.Specialized

''' <summary>
''' The launcher, FormLine and FormMessage, sending through the LINE Notify stand-in.
''' </summary>
Public Class LineTests

    ''' <summary>
    ''' App exposes the protected OnStartup, which raises Startup, so the choice of main form can be
    ''' checked without running the application.
    ''' </summary>
    Private Class App
        Inherits My.MyApplication

        Public Function MainFormAfterStartup(ParamArray args As String()) As Form
            OnStartup(New ApplicationServices.StartupEventArgs(New ReadOnlyCollection(Of String)(args)))
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub ArgumentStartsTheLauncher()
        Assert.IsType(Of FormMainSelect)(New App().MainFormAfterStartup("select"))
        ' With no arguments, MainForm stays Nothing here, because only Startup has run.
        Assert.Null(New App().MainFormAfterStartup())
    End Sub

    <Fact>
    Public Sub FormLineSaysWhetherTheTokenWasAccepted()
        ' Button1 sends to the token typed into Textおくりさき. The server accepts only good and prints
        ' each accepted message as token: message.
        Using server As New LineNotifyServer("good"), form As New FormLine
            form.Show()
            form.Textメッセージ.Text = "こんにちは"

            form.Textおくりさき.Text = "good"
            form.Button1.PerformClick()
            Assert.Equal("おくりました。", form.Labelメッセージ.Text)
            Assert.Equal({"good: こんにちは"}, server.Received(1))

            form.Textおくりさき.Text = "bad"
            form.Button1.PerformClick()
            Assert.Equal("しっぱいしました。", form.Labelメッセージ.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FormMessageSendsToTheChosenRecipientOnly()
        My.Settings.Sendtos = New StringCollection From {"id=1,name=ばあば,token=good,url="}
        Using server As New LineNotifyServer("good"), form As New FormMessage(New LogicLine)
            form.Show()
            ' No recipient is chosen yet, so this send reaches nothing. The server then holds only
            ' the later message.
            form.TextBoxSendMessage.Text = "おくらない"
            form.ButtonSendMessage.PerformClick()

            form.ComboBoxSendTo.SelectedIndex = 0
            form.TextBoxSendMessage.Text = "こんにちは"
            form.ButtonSendMessage.PerformClick()

            Assert.Equal({"good: こんにちは"}, server.Received(1))
        End Using
    End Sub
End Class
