Imports System.Collections.Specialized

''' <summary>
''' SuperDao's stored lines and DaoSendto's matching, over My.Settings.Sendtos.
''' </summary>
Public Class DaoSendtoTests

    <Fact>
    Public Sub StoredLineIsReadBackWithEscapes()
        ' Stored lines are comma-separated key=value pairs; within a value $c$ stands for a comma
        ' and $eq$ for an equals sign, so a$c$b reads back as a,b.
        My.Settings.Sendtos = New StringCollection From {"id=2,name=a$c$b,token=x$eq$y,url=u"}

        Dim item = New DaoSendto().getItemById(2)

        Assert.Equal({"a,b", "x=y", "u"}, {item.name, item.token, item.url})
    End Sub

    <Fact>
    Public Sub AddedItemTakesNextIdAndIsStoredEscaped()
        ' With ids 1 and 5 stored, the new item gets 6, not the line count plus one (3). It is
        ' appended at index 2 with its value escaped.
        My.Settings.Sendtos = New StringCollection From {"id=1,name=a,token=,url=", "id=5,name=b,token=,url="}

        Call New DaoSendto().addItem(New DtoSendto With {.name = "c=d", .token = "t,u"})

        Assert.Equal("id=6,name=c$eq$d,token=t$c$u,url=", My.Settings.Sendtos(2))
        Assert.Equal("c=d", New DaoSendto().getItemById(6).name)
    End Sub

    <Fact>
    Public Sub GetItemMatchesOnlyTheFilledFields()
        My.Settings.Sendtos = New StringCollection From {"id=1,name=a,token=t,url=", "id=2,name=b,token=t,url="}
        Dim dao As New DaoSendto

        ' An empty DtoSendto matches every line. Every filled field must match, so name b with
        ' token t finds one line and name a with token x finds none.
        Assert.Equal(2, dao.getItem(New DtoSendto).Count)
        Assert.Equal("b", dao.getItem(New DtoSendto With {.name = "b", .token = "t"}).Single().name)
        Assert.Empty(dao.getItem(New DtoSendto With {.name = "a", .token = "x"}))
    End Sub

    <Fact>
    Public Sub GetItemByIdNeedsExactlyOne()
        ' Two lines share id 1, so getItemById throws rather than picking one, and an id with no
        ' line gives Nothing.
        My.Settings.Sendtos = New StringCollection From {"id=1,name=a", "id=1,name=b"}
        Dim dao As New DaoSendto

        Assert.Throws(Of Exception)(Function() dao.getItemById(1))
        Assert.Null(dao.getItemById(2))
    End Sub
End Class
