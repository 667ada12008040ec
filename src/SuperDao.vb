' Keeps records of type T as lines of comma-separated name=value pairs, each starting with id, in
' a string collection. Subclasses supply that collection, empty records, and the mapping between
' fields and names. Values are escaped so that commas and equals signs inside them do not break a
' line.
Imports System.Collections.Specialized

''' <summary>
''' Holds the records in memory, loaded once in the constructor. Only addItem and deleteItem write
''' back, and saveSetting rewrites the whole collection.
''' </summary>
Public MustInherit Class SuperDao(Of T As SuperDto)
    Protected _list As List(Of T)

    ''' <summary>
    ''' 設定から取得する
    ''' </summary>
    ''' <returns></returns>
    Protected MustOverride Function getSettingStrings() As StringCollection

    ''' <summary>
    ''' 文字列を設定に置く
    ''' </summary>
    ''' <param name="strings"></param>
    Protected MustOverride Sub setSettingStrings(ByVal strings As StringCollection)


    Protected MustOverride Function getNewData() As T

    Protected MustOverride Sub setMember(ByRef dto As SuperDto, ByVal itemName As String, itemValue As String)

    Protected MustOverride Function getMembers(ByRef dto As SuperDto) As List(Of Member)

    ''' <summary>
    ''' Calls overridden methods from the base constructor, before the subclass's own fields are
    ''' initialized, so those overrides must not depend on them. A missing collection, as on first
    ''' run, yields an empty list.
    ''' </summary>
    Sub New()
        '設定から文字列を取得する。初回起動などでは空を取得する
        Dim strings As StringCollection = getSettingStrings()
        If strings Is Nothing Then
            strings = New StringCollection()
        End If

        '読み込み処理。sendtoに変換しつつListに追加
        _list = New List(Of T)
        For Each str As String In strings
            Dim sendto = toObject(str)
            _list.Add(sendto)
        Next
    End Sub

    Protected Sub saveSetting()
        '出力処理。sendtoを文字列に変換しつつstringsに入れる
        Dim strings As New StringCollection
        For Each item In _list
            Dim line = toLine(item)
            strings.Add(line)
        Next

        setSettingStrings(strings)

        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Throws when more than one record has the id, and returns Nothing when none does.
    ''' </summary>
    Public Function getItemById(id As String) As T
        Dim tmp As New List(Of T)
        For Each item In _list
            If item.id = id Then
                tmp.Add(item)
            End If
        Next

        'データの数で処理わける
        If tmp.Count > 1 Then
            Throw New Exception("データが特定できない")
        ElseIf 0 = tmp.Count Then
            Return Nothing
        Else
            Return tmp.Item(0)
        End If
    End Function

    Public Sub addItem(dto As T)
        '新しいIDを採番して登録
        dto.id = createNewId()
        _list.Add(dto)
        saveSetting()
    End Sub

    ''' <summary>
    ''' Removes every record with dto's id, not just dto itself; when nothing matches, the list is
    ''' still saved.
    ''' </summary>
    Public Sub deleteItem(dto As T)
        '同じIDのデータを削除
        _list.RemoveAll(Function(item) item.id = dto.id)
        saveSetting()
    End Sub

    ''' <summary>
    ''' Highest id plus one: an empty list gives 1, ids 1 and 4 give 5, and deleting the highest id
    ''' lets that id be issued again.
    ''' </summary>
    Protected Function createNewId() As Integer
        Dim maxId As Integer = 0
        For Each item In _list
            maxId = Math.Max(maxId, item.id)
        Next

        Return maxId + 1
    End Function

    ''' <summary>
    ''' Each comma-separated segment must contain '='. Only the first '=' splits name from value,
    ''' which works because escape replaces any '=' inside values. "id" is parsed as an integer;
    ''' other names go to setMember.
    ''' </summary>
    Private Function toObject(line As String) As T
        Dim ret As T = getNewData()
        Dim vals = line.Split(",")
        For Each v In vals
            Dim posEq = v.IndexOf("=")
            Dim itemName = decode(v.Substring(0, posEq))
            Dim itemValue = decode(v.Substring(posEq + 1))

            If itemName = "id" Then
                ret.id = CInt(itemValue)
            Else
                setMember(ret, itemName, itemValue)
            End If
        Next
        Return ret
    End Function

    Protected Function toLine(dto As SuperDto) As String

        '基本的な文字列を設定
        Dim rtn = "id=" & dto.id
        Dim items = getMembers(dto)
        For Each item In items
            ' A Nothing value adds no text after '=', so it reloads as an empty string.
            rtn += "," + item._memberName + "=" + escape(item._memberValue)
        Next

        Return rtn
    End Function

    Private Function decode(str As String) As String
        If str Is Nothing Then
            Return Nothing
        End If

        str = str.Replace("$c$", ",")
        str = str.Replace("$eq$", "=")
        Return str
    End Function

    Private Function escape(str As String) As String
        If str Is Nothing Then
            Return Nothing
        End If
        str = str.Replace(",", "$c$")
        str = str.Replace("=", "$eq$")
        Return str
    End Function

    Protected Class Member
        Public _memberName As String
        Public _memberValue As String

        Public Sub New(memberName As String, memberValue As String)
            _memberName = memberName
            _memberValue = memberValue
        End Sub

    End Class

End Class
