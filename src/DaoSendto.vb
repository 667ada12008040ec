''' <summary>
''' Keeps send destinations (name, token, URL) as lines in the Sendtos string collection of the
''' application settings, relying on the base class for parsing, id numbering and saving. The base
''' constructor reads the collection through getSettingStrings, building each record with getNewData
''' and setMember; saving goes back through getMembers and setSettingStrings. getItem filters the
''' in-memory list without reading the settings again.
''' </summary>
Public Class DaoSendto
    Inherits SuperDao(Of DtoSendto)
    Protected Overrides Function getSettingStrings() As Specialized.StringCollection
        Return My.Settings.Sendtos
    End Function

    Protected Overrides Sub setSettingStrings(strings As Specialized.StringCollection)
        My.Settings.Sendtos = strings
    End Sub

    Protected Overrides Function getNewData() As DtoSendto
        Return New DtoSendto
    End Function

    ''' <summary>
    ''' Fields of cnd that are Nothing or empty are ignored, so a cnd with only name "A" returns
    ''' every item named "A" and an empty cnd returns all items; cnd itself must not be Nothing.
    ''' </summary>
    Public Function getItem(cnd As DtoSendto) As List(Of DtoSendto)
        Dim rtn As New List(Of DtoSendto)

        For Each item In _list
            Dim match As Boolean = True
            If Not String.IsNullOrEmpty(cnd.name) Then
                If cnd.name <> item.name Then
                    match = False
                End If
            End If


            If Not String.IsNullOrEmpty(cnd.token) Then
                If cnd.token <> item.token Then
                    match = False
                End If
            End If


            If Not String.IsNullOrEmpty(cnd.url) Then
                If cnd.url <> item.url Then
                    match = False
                End If
            End If

            If match Then
                rtn.Add(item)
            End If
        Next

        Return rtn
    End Function

    ''' <summary>
    ''' Names other than these three are ignored, so unknown keys in a stored line are dropped on
    ''' load.
    ''' </summary>
    Protected Overrides Sub setMember(ByRef dto As SuperDto, itemName As String, itemValue As String)
        Dim cast = DirectCast(dto, DtoSendto)
        If itemName = "name" Then
            cast.name = itemValue
        End If
        If itemName = "token" Then
            cast.token = itemValue
        End If
        If itemName = "url" Then
            cast.url = itemValue
        End If
    End Sub

    Protected Overrides Function getMembers(ByRef dto As SuperDto) As List(Of Member)
        Dim rtn As New List(Of Member)
        Dim cast = DirectCast(dto, DtoSendto)
        rtn.Add(New Member("name", cast.name))
        rtn.Add(New Member("token", cast.token))
        rtn.Add(New Member("url", cast.url))
        Return rtn
    End Function

End Class
