Imports System.Collections.Specialized

''' <summary>
''' オプション > ICカード, reading the card on the stand-in reader (stubs/winscard), whose card is the
''' IDm in FELICA_IDM.
''' </summary>
Public Class FormPaSoRiTests
    Implements IDisposable

    Private ReadOnly _form As New FormPaSoRi

    Public Sub New()
        ' Each test starts from a card list holding one line with no equals sign, and the reads
        ' below still succeed with it present.
        My.Settings.CardIdNames = New StringCollection From {"no-name-entry"}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        ' FELICA_IDM is cleared so that a later test sees no card.
        Environment.SetEnvironmentVariable("FELICA_IDM", Nothing)
    End Sub

    Private Function Read(ParamArray answers As String()) As List(Of String)
        Using boxes As New Dialogs(answers)
            ' The first read happens when the form is shown, and later ones through Button1.
            If _form.Visible Then _form.Button1.PerformClick() Else _form.Show()
            Return boxes.Asked
        End Using
    End Function

    <Fact>
    Public Sub NewCardIsAskedOnceThenKnown()
        Environment.SetEnvironmentVariable("FELICA_IDM", "0123456789ABCDEF")

        ' The IDm is shown as hyphen-separated byte pairs, 0123456789ABCDEF giving
        ' 01-23-45-67-89-AB-CD-EF, and stored as id=name. The second read asks nothing because the
        ' id is known.
        Assert.Equal({"どなたのカードですか？"}, Read("Hanako"))
        Assert.Equal("HanakoさんのICカードを読み取りました", _form.Label1.Text)
        Assert.Contains("01-23-45-67-89-AB-CD-EF=Hanako", My.Settings.CardIdNames.Cast(Of String))

        Assert.Empty(Read())
        Assert.Equal("HanakoさんのICカードを読み取りました", _form.Label1.Text)
    End Sub

    <Fact>
    Public Sub UnansweredCardIsNamedByItsId()
        Environment.SetEnvironmentVariable("FELICA_IDM", "0102")

        ' An empty answer names the card by its own id.
        Read("")

        Assert.Equal("01-02さんのICカードを読み取りました", _form.Label1.Text)
        Assert.Contains("01-02=01-02", My.Settings.CardIdNames.Cast(Of String))
    End Sub

    <Fact>
    Public Sub NoCardCannotBeRead()
        ' With FELICA_IDM unset no card is present, and no box opens.
        Assert.Empty(Read())
        Assert.Equal("ICカードを読み取れません", _form.Label1.Text)
    End Sub
End Class
