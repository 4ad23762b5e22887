' Decides whether the current Windows user and machine satisfy role rules, and reads user and
' group names from Active Directory and the local account store. A shared constructor sets IsAdmin
' once. It takes the administrators' group list from the Program_Roles table when a row exists,
' falls back to a built-in list otherwise, and asks the user's Windows principal about each group.
' VerifyRole parses a group rule string and a computer rule string and passes every entry to
' IsMember. IsMember sends the first list to IsGroup and the second to IsComputer. The directory
' helpers query LDAP or WinNT paths and return names, logging most failures through MyLog rather
' than throwing.
Imports System.Security.Principal
Imports System.Net.NetworkInformation

Namespace galdelix.Win
Public Class Roles
#Region "Свойства - Админское право"

    ''' <summary>
    ''' Filled by the shared constructor before any shared member is used. It keeps the result of
    ''' the last IsInRole call, so it is True only when some group matched.
    ''' </summary>
    Public Shared Property IsAdmin As Boolean = False
    ''' <summary>Дополнительная проверка на Администраторов</summary>
    Shared Sub New()
        Dim RoleTA As New MyProgramsTableAdapters.Program_RolesTableAdapter
        Dim RoleRow As MyPrograms.Program_RolesRow
        Dim RoleGroups As String
        Dim RoleTable As New MyPrograms.Program_RolesDataTable
        ' Only the first row's RoleGroups is used, even if several rows carry this role name.
        RoleTA.FillByRoleName(RoleTable, "Администраторы")
        ' Fallback semicolon-separated list, used when the table has no matching row.
        RoleGroups = "Administrators;Администраторы"
        If RoleTable.Rows.Count > 0 Then
            RoleRow = RoleTable.Rows(0)
            RoleGroups = RoleRow.RoleGroups
        End If

        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim principal As WindowsPrincipal = New WindowsPrincipal(identity)

        ' Groups are tried in list order, and the loop stops at the first one the user belongs to.
        For Each group As String In Split(RoleGroups, ";")
            IsAdmin = principal.IsInRole(group)
            If IsAdmin Then
                Exit Sub
            End If
        Next

        IsAdmin = False
    End Sub
#End Region

#Region "Проверка ролей"

    ''' <summary>
    ''' Both arguments are semicolon-separated lists in which an entry prefixed with "&lt;&gt;"
    ''' excludes. Any matching exclusion denies at once. The other entries allow, and one match is
    ''' enough. An empty list or "*" passes, and both lists must pass. Example: RoleGroups
    ''' "Users;&lt;&gt;Guests" with RoleComputers "*" gives False for a member of Guests, otherwise
    ''' True only for a member of Users.
    ''' </summary>
    Public Shared Function VerifyRole(ByVal RoleGroups As String, ByVal RoleComputers As String) As Boolean
        Try
            Dim Flag As Integer = 0

            ' Index 0 holds the group result and index 1 the computer result. Flag is that index
            ' and also tells IsMember which kind of check to run.
            Dim blResult(1) As Boolean

            VerifyRole = False
            '1. Проверка на то отдельно ли стоит ИЛИ группы и ИЛИ компьютеры
            '================================================================
            For Each ListData As String In {RoleGroups, RoleComputers}
                blResult(Flag) = False
                If ListData = "" Or ListData = "*" Then 'Если данные отсутствуют или '*' то считает выполненым данное условие
                    blResult(Flag) = True
                Else
                    ' The trailing ";" lets the lazy pattern catch an exclusion at the end of the
                    ' list. For example, "A;<>B" becomes "A;<>B;", and the pattern captures "B".
                    ListData &= ";"
                    Dim rx As New System.Text.RegularExpressions.Regex("<>(.*?);", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    Dim mt As System.Text.RegularExpressions.Match = rx.Match(ListData)
                    Do While mt.Success
                        ' A matching exclusion in either list denies the role, whatever the other
                        ' list says.
                        If IsMember(Flag, Trim(mt.Groups(1).Value)) Then
                            VerifyRole = False
                            Exit Function
                        End If
                        mt = mt.NextMatch()
                    Loop
                    ' Removing the exclusions leaves only the allow entries: "A;<>B;" becomes
                    ' "A;". A list made only of exclusions, such as "<>B;", becomes empty and
                    ' therefore passes.
                    ListData = rx.Replace(ListData, "")
                    If ListData = "" Then
                        blResult(Flag) = True
                    Else
                        blResult(Flag) = False
                        For Each data As String In Split(ListData, ";")
                            data = Trim(data)
                            ' Skips the empty pieces left by the added trailing ";" or by doubled
                            ' separators.
                            If data <> "" Then
                                If IsMember(Flag, data) Then
                                    blResult(Flag) = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
                Flag += 1
            Next
            If blResult(0) = False Or blResult(1) = False Then
                VerifyRole = False
                Exit Function
            Else
                VerifyRole = True
                Exit Function
            End If

        Catch ex As Exception
            ' Any exception during parsing or checking denies the role.
            MyLog.AddLog(ex, "Roles.IsGroup")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Flag 0 runs a group check and any other value runs a computer check. Errors are logged and
    ''' give False.
    ''' </summary>
    Public Shared Function IsMember(ByVal Flag As Integer, ByVal ListData As String) As Boolean
        Try
            ListData = Trim(ListData)
            If Flag = 0 Then
                If IsGroup(ListData) Then
                    Return True 'Группа пользователя есть
                End If
            Else
                If IsComputer(ListData) Then
                    Return True
                End If
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Roles.IsGroup")
        End Try
        Return False
    End Function

    ''' <summary>Проверка пользователя на принадлежность к группе.</summary>
    ''' <param name="sGroup">Наименование группы</param>
    ''' <returns>Возвращает True когда пользователь в нашей группе</returns>
    Public Shared Function IsGroup(ByVal sGroup As String) As Boolean
        ' An empty group name counts as membership.
        If sGroup = "" Then Return True

        Try
            ' The user's principal answers, as in the check on administrators.
            Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(sGroup)

        Catch ex As Exception
            MyLog.AddLog(ex, "Roles.IsGroup")
        End Try
        Return False
    End Function

    Public Shared groups As New List(Of String)


#End Region

#Region "Проверка группы пользователей"
    ''' <summary>
    ''' Получение списка пользователей и групп AD в соответствии с шаблоном
    ''' </summary>
    ''' <param name="strGroupName">имя группы выборки</param>
    ''' <returns>список в формате "Наименование (Имя пользователя/Группы), ..."
    ''' <para>Если не доступна значит null</para></returns>
    Public Shared Function GetGroupUsers(ByVal strGroupName As String) As SortedList

        ' Keys are the full member strings and values are the extracted names, so entries come out
        ' sorted by distinguished name.
        Dim SL As New SortedList
        Try

            'Создаем объект обработки AD сервера
            Using ds As New System.DirectoryServices.DirectorySearcher
            With ds
                ' Looks the object up by account name and loads only its "member" attribute.
                .Filter = "sAMAccountName=" & strGroupName 'фильтр объекта
                .PropertiesToLoad.Add("member") 'свойства входные

                Try
                    Dim sr As System.DirectoryServices.SearchResult = .FindOne 'выполняем выборку
                    ' The caller gets Nothing rather than an empty list when no object matches.
                    If sr Is Nothing Then 'не варащаемся если она не выполнилась
                        Return Nothing
                    End If

                    Dim I As Integer

                    Dim member As String 'строка хранения данных
                    Dim I1 As Integer 'начальное вхождение "=", если оно присутствует в строке 
                    Dim I2 As Integer 'конечное вхождение ","

                    Dim s As System.String

                    For I = 0 To sr.Properties("member").Count - 1 'проходим по всем строкам коллекции наименование-пользователь
                        member = sr.Properties("member").Item(I).ToString()
                        ' The name is the text between the first "=" and the first ",", both
                        ' searched from index 1. For "CN=Ivanov,OU=Staff", I1=2 and I2=9, so
                        ' Substring(3, 6) gives "Ivanov".
                        I1 = member.IndexOf("=", 1)
                        I2 = member.IndexOf(",", 1)
                        ' A single member string without "=" discards everything gathered so far
                        ' and returns Nothing.
                        If I1 = -1 Then
                            Return Nothing
                        End If
                        'делаем вырезку для имени пользователя
                        s = member.Substring(I1 + 1, I2 - I1 - 1)
                        ' Entries are deduplicated by extracted name, so a second member with the
                        ' same name is dropped even though its full string differs.
                        If Not SL.ContainsValue(s) Then
                            SL.Add(member, s) 'добавляем данные в список
                        End If
                    Next
                Catch ex As Exception
                    ' A failure part-way is logged, and the entries collected before it are still
                    ' returned.
                    MyLog.AddLog(ex, "Roles.GetGroupUsers")
                End Try

            End With
            End Using

            Return SL

        Catch ex As Exception
            MyLog.AddLog(ex, "Roles.IsGroup")
            Return SL
        End Try
    End Function

    Public Shared Function GetUserByCode(ByVal strUsers As String) As String
        Try
            Using entry As New System.DirectoryServices.DirectoryEntry("LDAP://" & strUsers)
                Dim login As Object
                login = entry.Properties("sAMAccountName").Value
                If login IsNot Nothing Then
                    Return login.ToString()
                Else
                    Return ""
                End If
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

#Region "Проверка по AdsGroup"
    ''' <summary>
    ''' Следует использовать Roles.VerifyRole
    ''' </summary>
    Private Shared Function GetADGroupUsers(ByVal groupName As String) As List(Of String)
        Dim users As New List(Of String)


        'Создаем объект обработки AD сервера
        Using ds As New System.DirectoryServices.DirectorySearcher("SAMAccountName=" + Environment.UserName)
            ' The searcher first targets the current user's account, and the lookup below only
            ' confirms that account exists before the filter is reused.
            ds.CacheResults = True


            'Спрашиваем у лдапа "кто я?" для того, чтобы извлечь 
            Dim myinfo As System.DirectoryServices.SearchResult
            myinfo = ds.FindOne()
            If myinfo Is Nothing Then
                Throw New Exception("В AD не найдена учетная запись текущего пользователя.")
            End If

            Dim groupPath As String
            ' Reuses the same searcher to find the group by Name. Its path supplies the
            ' distinguished name for the member query.
            ds.Filter = "(&(objectClass=group) (Name=" + groupName + "))"
            Using entry As System.DirectoryServices.DirectoryEntry = ds.FindOne.GetDirectoryEntry
                groupPath = entry.Path
            End Using

            ds.Filter = "(&(objectCategory=person)(objectClass=user)(memberOf=" & groupPath.Replace("LDAP://", "") & "))"
            Dim ergDK As System.DirectoryServices.SearchResultCollection
            ergDK = ds.FindAll

            'Добавляем пользователей в список
            For Each item As System.DirectoryServices.SearchResult In ergDK
                Using entryUser As System.DirectoryServices.DirectoryEntry = item.GetDirectoryEntry
                    users.Add(entryUser.Name)
                End Using
            Next

        End Using

        Return users

    End Function
#End Region

#Region "Локальные пользователи"
    Private Shared Function GetLocalUsers(MachineName As String) As List(Of String)
        ' The WinNT provider lists the machine's children, and only those whose schema class is
        ' "User" are kept.
        Dim MachineEntry As New System.DirectoryServices.DirectoryEntry("WinNT://" + MachineName)
        Dim AccList As New List(Of String)
        For Each ChildEntry As System.DirectoryServices.DirectoryEntry In MachineEntry.Children
            If ChildEntry.SchemaClassName = "User" Then
                AccList.Add(ChildEntry.Name)
            End If
        Next
        Return AccList
    End Function

    ''' <summary>
    ''' sComputer1 may be a machine name, "*", "", a single IPv4 address or a range "a-b".
    ''' sComputer2 defaults to this machine's name.
    ''' </summary>
    Public Shared Function IsComputer(ByVal sComputer1 As String, Optional ByVal sComputer2 As String = "") As Boolean
        If sComputer2 = "" Then sComputer2 = My.Computer.Name
        If sComputer1 = sComputer2 Or sComputer1 = "*" Or sComputer1 = "" Then Return True
        ' A dot sends the value down the address path, so a dotted host name that did not match
        ' above is also treated as an address.
        If InStr(sComputer1, ".", CompareMethod.Text) > 0 Then
            Dim ListStr = Split(sComputer1, "-")
            ' A single address makes Start and Stop1 equal. A zero from Setup.GetIPCode at either
            ' end rejects the entry. A match is any value from Setup.GetIPv4Address inside the
            ' inclusive range.
            Dim Start As Long = Setup.GetIPCode(ListStr(0))
            Dim Stop1 As Long = 0
            If ListStr.Length = 1 Then
                Stop1 = Start
            Else
                Stop1 = Setup.GetIPCode(ListStr(1))
            End If
            If Start <> 0 And Stop1 <> 0 Then
                For Each code As Long In Setup.GetIPv4Address
                    If code >= Start And code <= Stop1 Then
                        Return True
                    End If
                Next
            End If
        End If

        Return False

    End Function
#End Region

End Class
End Namespace
