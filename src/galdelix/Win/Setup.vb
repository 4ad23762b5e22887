Imports System.IO
Imports System.Net
Imports System.Security.AccessControl
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Namespace galdelix.Win
Public Class Setup
    ''' <summary>
    ''' Shared cache of folder rows, filled once by SetArcFolders. Every other lookup (GetFolder,
    ''' SetFileZIP, InstallProgram) finds folders by FolderID in this table, so it must be loaded
    ''' before those lookups. GetFolder loads it itself when it is empty.
    ''' </summary>
    Public Shared Folders As New MyPrograms.ProgramFoldersDataTable
    ''' <summary>
    ''' One shared WScript shell object. It is used to expand environment variables in paths, to
    ''' locate the Desktop special folder, and to create or open .lnk shortcut files.
    ''' </summary>
    Public Shared WshShell As New IWshRuntimeLibrary.WshShellClass
    Public Shared _AppUserFolder As String
    ''' <summary>
    ''' When this is empty, CreateShortCutOnDesktop fills it from CatalogGetFolder() plus a
    ''' subfolder name. Otherwise it keeps whatever value was assigned earlier.
    ''' </summary>
    Public Shared Property AppUserFolder As String
        Get
            Return _AppUserFolder
        End Get
        Set(value As String)
            _AppUserFolder = value
        End Set
    End Property
    Private Shared _DISTRIB_BY_IP As String
    ''' <summary>
    ''' Stays Nothing until SetArcFolders assigns it. It is set either to the folder of the first
    ''' IP-range row that matches a local address, or to the parent of the placeholder folder.
    ''' GetFileName substitutes it for the {DISTRIB_BY_IP} token, so folder paths depend on
    ''' SetArcFolders having run first.
    ''' </summary>
    Public Shared Property DISTRIB_BY_IP As String
        Get
            Return _DISTRIB_BY_IP
        End Get
        Set(value As String)
            _DISTRIB_BY_IP = value
        End Set
    End Property
    ''' <summary>
    ''' The path check ignores case, so both "\Debug" and "\debug" match. When there is no match,
    ''' the function ends without a Return and yields the Boolean default, False.
    ''' </summary>
    Public Shared Function IsDebug() As Boolean
        If InStr(My.Application.Info.DirectoryPath.ToString, "\debug", vbTextCompare) > 0 Then Return True
    End Function
    Public Shared ReadOnly Property File_Exe() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly().Location
        End Get
    End Property
    ''' <summary>
    ''' Resolves a name relative to the folder that holds the running assembly. The CodeBase URI is
    ''' converted to a local path first. For example, ".\data.xml" loses its ".\" prefix and becomes
    ''' "&lt;assembly folder&gt;\data.xml". An empty name returns the folder itself.
    ''' </summary>
    Public Shared ReadOnly Property GetPathApplication(FileName As String) As String
        Get
            If FileName.StartsWith(".\") Then FileName = FileName.Substring(2)
            Dim codeBase As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
            Dim uriBase As Uri = New Uri(codeBase)
            codeBase = Path.GetDirectoryName(uriBase.LocalPath)
            Return Path.Combine(codeBase, FileName)
        End Get
    End Property
    ''' <summary>
    ''' Resolves this machine's host name and keeps only the IPv4 addresses. Each one is converted
    ''' by GetIPCode into a number, so SetArcFolders can compare it against numeric ranges.
    ''' </summary>
    Public Shared Function GetIPv4Address() As ArrayList
        Dim ips As New ArrayList
        Dim strHostName As String
        Dim ip1 As IPHostEntry
        strHostName = System.Net.Dns.GetHostName()
        ip1 = System.Net.Dns.GetHostEntry(strHostName)
        For Each ip As System.Net.IPAddress In ip1.AddressList
            If ip.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
                ips.Add(Setup.GetIPCode(ip.ToString))
            End If
        Next
        Return ips
    End Function
    ''' <summary>
    ''' Turns a dotted IPv4 string into one integer so that address ranges can be compared
    ''' numerically. An empty string gives 0, which SetArcFolders treats as "no range set".
    ''' </summary>
    Public Shared Function GetIPCode(ClientIP As String) As Long
        If ClientIP <> "" Then
            Dim a() As String = Split(ClientIP, ".")
            GetIPCode = 16777216L * CLng(a(0)) + 65536L * CLng(a(1)) + 256L * CLng(a(2)) + CLng(a(3))
        Else
            GetIPCode = 0
        End If
    End Function
    ''' <summary>
    ''' Fills the shared ZipFileIN and ZipFileOUT fields for a program. ZipFileIN is the archive in
    ''' its distribution folder (FolderZipID). ZipFileOUT is the same file name in the program's
    ''' local folder (FolderAppID). DeleteZIP and IsUpdateExists read these fields right after
    ''' calling this.
    ''' </summary>
    Public Shared Function SetFileZIP(ProgramID As Long) As Boolean
        Try
            ' The fields are cleared first, so a zero ID, an unknown program, or an exception
            ' leaves them empty instead of holding the previous program's paths.
            ZipFileIN = ""
            ZipFileOUT = ""
            If ProgramID <> 0 Then

                SetArcFolders()
                Dim tbl As New MyProgramsTableAdapters.ProgramFilesTableAdapter
                Dim dat As MyPrograms.ProgramFilesDataTable
                dat = tbl.GetProgramByID(ProgramID)
                tbl.Dispose()
                If Not dat Is Nothing AndAlso dat.Rows.Count <> 0 Then
                    Dim row As MyPrograms.ProgramFilesRow
                    row = dat.Rows(0)

                    Dim FolderSourceRow As MyPrograms.ProgramFoldersRow
                    ' Any exception while building the paths is caught and logged, and both fields
                    ' are left empty.
                    FolderSourceRow = Folders.FindByFolderID(row.FolderZipID)
                    Dim FolderSource As String
                    Dim TargetFolder As String
                    FolderSource = GetFileName("", FolderSourceRow.Folder)
                    TargetFolder = GetFolder(row.FolderAppID)
                    ZipFileIN = FolderSource & row.FileZip
                    ZipFileOUT = TargetFolder & row.FileZip
                End If
            End If

        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Removes the local copy of the program's archive, whose path SetFileZIP computes. A failed
    ''' delete is only logged.
    ''' </summary>
    Public Shared Function DeleteZIP(ProgramID As Long) As Boolean
        Try
            If ProgramID <> 0 Then
                SetFileZIP(ProgramID)
                If File.Exists(ZipFileOUT) Then

                    Try
                        File.Delete(ZipFileOUT)

                    Catch ex As Exception
                        MyLog.AddLog(ex, "Ошибка")
                    End Try


                End If
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Function

    ''' <summary>
    ''' Reports True only when CompareManifest returns 1 for the distribution archive against the
    ''' local archive, meaning the distributed copy is newer or the local copy is missing.
    ''' </summary>
    Public Shared Function IsUpdateExists(ProgramID As Long) As Boolean
        Try
            IsUpdateExists = False
            If ProgramID <> 0 Then
                SetFileZIP(ProgramID)
                If CompareManifest(ZipFileIN, ZipFileOUT) = 1 Then IsUpdateExists = True
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Shared results of SetFileZIP. Each call to SetFileZIP overwrites them, so they reflect only
    ''' the most recent program ID.
    ''' </summary>
    Public Shared ZipFileIN, ZipFileOUT As String
    ''' <summary>
    ''' Installs or updates a program from its archive. CompareManifest decides the action. On 1,
    ''' the archive is copied or downloaded into the program folder and extracted there. On -1,
    ''' meaning the source archive cannot be read, the same row is tried again from the parent
    ''' folder of the current archive folder. On 0, nothing is done and the result is False.
    ''' </summary>
    Public Shared Function InstallProgram(ByVal row As MyPrograms.ProgramFilesRow, ByVal FolderZipID As Long, Optional IsMessage As Boolean = False) As Boolean
        Try
            InstallProgram = False
            Dim CompareManifestResult As Long

            If FolderZipID <> 0 Then
                Dim ZipFolder As MyPrograms.ProgramFoldersRow
                ZipFolder = Folders.FindByFolderID(FolderZipID)
                Dim FolderSource As String
                Dim TargetFolder As String
                FolderSource = GetFileName("", ZipFolder.Folder)
                TargetFolder = GetFolder(row.FolderAppID)
                Dim FileInManifest, FileZIPOut As String
                FileInManifest = FolderSource & row.FileZip
                FileZIPOut = TargetFolder & row.FileZip
                CompareManifestResult = CompareManifest(FileInManifest, FileZIPOut)
                ' A prompt is shown only when IsMessage is True. Cancel leaves the function
                ' returning False. OK clears the flag so the install block below runs.
                If CompareManifestResult = 1 Then
                    If IsMessage Then
                        If MsgBox("Есть новая версия. Обновить программу", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Новая версия") = MsgBoxResult.Ok Then
                            IsMessage = False
                        Else
                            Exit Function
                        End If
                    End If
                    If Not IsMessage Then
                        ' Extraction runs only after the archive was copied or downloaded
                        ' successfully, so a failed transfer never unpacks an old or partial file.
                        InstallProgram = DownloadFile(FileInManifest, FileZIPOut)
                        If InstallProgram Then
                            InstallProgram = ZipProgress.ExtractArchive(FileZIPOut, TargetFolder)
                        End If
                    End If
                ElseIf CompareManifestResult = -1 Then
                    ' The retry passes no IsMessage argument, so a fallback install from a parent
                    ' folder never shows the update prompt.
                    InstallProgram = InstallProgram(row, ZipFolder.ParentFolderID)
                End If
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Creates or updates a named desktop shortcut for an arbitrary target. The shortcut is
    ''' rewritten only when its stored target differs from TargetPath. The success message and a
    ''' True result follow whenever the name has more than one character, even if nothing was
    ''' changed.
    ''' </summary>
    Public Shared Function CreateShortCutOnDesktopProgram(ShortcutName As String, TargetPath As String, Arguments As String, Description As String, IconLocation As String, Optional WindowStyle As Integer = 1) As Boolean
        Try

            CreateShortCutOnDesktopProgram = False
            If ShortcutName.Length > 1 Then
                Dim DesktopPath As String = WshShell.SpecialFolders("Desktop") & "\" & ShortcutName & ".lnk"
                If Not File.Exists(DesktopPath) Then DesktopPath = WshShell.SpecialFolders("Desktop") & "\" & ShortcutName & ".lnk"
                Dim MyShortcut As IWshRuntimeLibrary.IWshShortcut
                ' CreateShortcut opens the existing .lnk if there is one, which is why its
                ' TargetPath can be compared before any properties are overwritten.
                MyShortcut = WshShell.CreateShortcut(DesktopPath)

                If MyShortcut.TargetPath <> TargetPath Then
                    With MyShortcut
                        .TargetPath = TargetPath
                        .Arguments = Arguments
                        .WindowStyle = WindowStyle
                        '         1. Open normal window  ( WindowStyle = 1 )
                        '         3. Open Maximized window  ( WindowStyle = 3 )
                        '         7. Open Minimized window  ( WindowStyle = 7 )
                        .Description = Description
                        ' Quotes are removed before taking the directory, so a quoted TargetPath
                        ' such as "C:\Tools\x.exe" still gives C:\Tools as the working directory.
                        .WorkingDirectory = IO.Path.GetDirectoryName(TargetPath.Replace("""", ""))
                        If IconLocation = "" Then
                            ' With no icon given, the first icon embedded in the target file
                            ' (index 0) is used.
                            .IconLocation = TargetPath & ", 0"  'Icon image file and position in file (usually 0) or ICO file name
                        Else
                            .IconLocation = IconLocation  'Icon image file and position in file (usually 0) or ICO file name
                        End If
                        .Save()
                    End With
                End If
                Try
                Catch ex As Exception

                End Try
                MsgBox("Иконка для программы создана успешно!", MsgBoxStyle.Information, "Администратор")
                CreateShortCutOnDesktopProgram = True
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Администратор")
            MyLog.AddLog(ex, "Ошибка")
            CreateShortCutOnDesktopProgram = False
        End Try
    End Function
    'Как установить разрешения "чтение" и "запись"
    Public Shared Sub AddFileSecurity(ByVal fileName As String,
                                 ByVal account As String,
                                 ByVal rights As FileSystemRights,
                                 ByVal controlType As AccessControlType)
        ' Reads the file's current ACL, appends one allow or deny rule for the account, and writes
        ' the ACL back. Nothing is caught here, so any failure (missing file, unknown account, no
        ' rights to change the ACL) reaches the caller.
        Dim fSecurity = File.GetAccessControl(fileName)
        Dim accessRule = New FileSystemAccessRule(account, rights, controlType)
        fSecurity.AddAccessRule(accessRule)
        File.SetAccessControl(fileName, fSecurity)
    End Sub
    ''' <summary>
    ''' Finds the executable path registered for a COM ProgID. The ProgID's CLSID is read under
    ''' HKLM\Software\Classes, then that CLSID's LocalServer32 default value is read and cut right
    ''' after the given exe name.
    ''' </summary>
    Public Shared Function GetOfficeAppPath(sProgId As String, sEXE As String) As String

        ' Any error, including a missing key (OpenSubKey returns Nothing and the next call fails),
        ' jumps to L0 and returns "".
        On Error GoTo L0

        Dim iStart As Integer
        Dim reg As RegistryKey
        Dim regMsAccess As RegistryKey
        Dim sGUID As String
        Const sRegPath As String = "Software\Classes\"

        regMsAccess = Registry.LocalMachine

        reg = regMsAccess.OpenSubKey(sRegPath & sProgId & "\CLSID")
        sGUID = reg.GetValue("")
        reg.Close()

        reg = regMsAccess.OpenSubKey(sRegPath & "CLSID\" & sGUID & "\LocalServer32")
        GetOfficeAppPath = reg.GetValue("")
        reg.Close()

        ' The compare argument 1 makes the search ignore case. For example, with sEXE "excel.exe"
        ' and a registry value "C:\Office\EXCEL.EXE /automation", iStart points to "EXCEL.EXE" and
        ' the Left call keeps "C:\Office\EXCEL.EXE".
        iStart = InStr(1, GetOfficeAppPath, sEXE, 1)
        If iStart = 0 Then GoTo L0

        GetOfficeAppPath = Left$(GetOfficeAppPath, iStart + Len(sEXE) - 1)

        GetOfficeAppPath = Trim(GetOfficeAppPath)

        Exit Function

L0:

        GetOfficeAppPath = ""

    End Function

#Region "Програмные файлы"

    ''Purpose     : Определение адреса файла подобно umod перед его запуском
    Public Shared Function GetFileName(folder As String, exe As String, Optional ByRef ProgName As String = "") As String
        ' Expands a stored path template into a real path. ".\" becomes the given folder, "~\"
        ' becomes the startup folder, {DISTRIB_BY_IP} becomes the chosen distribution folder, and
        ' %variables% are expanded. Any segment containing "*" is then replaced with the latest
        ' matching file. On an exception it returns "" after logging.
        Dim str As String = ""
        Try
            Dim ProgNameSource As String
            ProgNameSource = exe
            Dim a() As String
            Dim b As String
            Dim i As Long
            ' Replace substitutes every occurrence, not just a leading one. With an empty folder,
            ' as GetFolder and SetFileZIP pass, ".\" is simply removed.
            If InStr(exe, ".\") > 0 Then ProgNameSource = Replace(ProgNameSource, ".\", folder)


            If InStr(exe, "~\") > 0 Then ProgNameSource = Replace(ProgNameSource, "~\", Application.StartupPath & "\")
            If InStr(ProgNameSource, "{DISTRIB_BY_IP}", vbTextCompare) > 0 Then ProgNameSource = Replace(ProgNameSource, "{DISTRIB_BY_IP}", DISTRIB_BY_IP)
            If InStr(ProgNameSource, "%username%", vbTextCompare) > 0 Then
            End If
            ' ExpandEnvironmentStrings leaves unknown %names% unchanged.
            If InStr(ProgNameSource, "%") > 0 Then ProgNameSource = WshShell.ExpandEnvironmentStrings(ProgNameSource)
            ' ProgName receives the expanded text before wildcards are resolved, so callers see
            ' the pattern and not the file it matched.
            ProgName = ProgNameSource
            ' The text is split on double quotes so that arguments stay intact while each wildcard
            ' part is resolved on its own. For example, "C:\App\tool*.exe" -x splits into "",
            ' C:\App\tool*.exe and " -x". Only the middle part is replaced, and the quotes are put
            ' back between the parts.
            If InStr(ProgNameSource, "*") > 0 Then
                a = Split(ProgNameSource, """")
                b = ""
                For i = 0 To UBound(a)
                    If i <> 0 Then b &= """"
                    If InStr(a(i), "*") > 0 Then
                        b &= GetLastFileByName(a(i))
                    Else
                        b &= a(i)
                    End If
                Next
                ProgNameSource = b
            End If
            str = ProgNameSource

        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
        Return str
    End Function
    ''' <summary>
    ''' Local path where a program's archive is kept: the program folder joined with the archive
    ''' file name.
    ''' </summary>
    Public Shared Function GetZipFileName(Prog As MyPrograms.ProgramFilesRow)
        Dim FolderName As String = GetFolder(Prog.FolderAppID)
        Return IO.Path.Combine(FolderName, Prog.FileZip)
    End Function
#End Region

    ''' <summary>
    ''' True when the greatest-by-name executable next to the running one has a different file name,
    ''' meaning a later build sits in the same folder. After a logged exception the result is the
    ''' default False.
    ''' </summary>
    Public Shared Function IsNewVersion() As Boolean
        Try
            If GetLastFile("", "ByName") = IO.Path.GetFileName(File_Exe) Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Function

    ''' <summary>
    ''' Update check for one program. It loads the program's row and runs InstallProgram from its
    ''' archive folder. A configuration value decides whether the user is asked before installing.
    ''' </summary>
    Public Shared Function IsUpdateApplication(ProgramID As Long) As Boolean
        Try
            If ProgramID = 2 Then

            End If
            If ProgramID <> 0 Then
                SetArcFolders()
                IsUpdateApplication = False
                Dim tbl As New MyProgramsTableAdapters.ProgramFilesTableAdapter
                Dim dat As MyPrograms.ProgramFilesDataTable
                dat = tbl.GetProgramByID(ProgramID)
                tbl.Dispose()
                If Not dat Is Nothing AndAlso dat.Rows.Count <> 0 Then
                    Dim row As MyPrograms.ProgramFilesRow
                    Dim IsMessage As Boolean

                    row = dat.Rows(0)
                    IsMessage = Config.GetValue("App.Update.IsViewMessage", GetType(Boolean), False)
                    IsUpdateApplication = InstallProgram(row, row.FolderZipID, IsMessage)
                End If
            End If

        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        Finally

        End Try
    End Function

    'ПРОВЕРКА НАЛИЧИЯ ПРОГРАММ (1) Проверяет наличие аплета и если его нет 
    Public Shared Sub SetArcFolders()
        ' Builds the Folders cache and DISTRIB_BY_IP once; later calls do nothing while Folders
        ' has rows. Rows with no IP range are copied into the cache. Rows that have a range are
        ' not cached and serve only to pick DISTRIB_BY_IP when a local IPv4 address falls inside
        ' their range.
        Try
            If Folders.Count = 0 Then
                Dim tblFolders As New MyProgramsTableAdapters.ProgramFoldersTableAdapter
                Dim dat As New MyPrograms.ProgramFoldersDataTable
                Dim IP1, IP2 As Long
                tblFolders.Fill(dat)
                For Each row As MyPrograms.ProgramFoldersRow In dat
                    IP1 = GetIPCode(row.ClientIP1)
                    IP2 = GetIPCode(row.ClientIP2)
                    'Если IP не указан в вызове,то включаем в таблицу
                    If IP1 = 0 And IP2 = 0 Then
                        Folders.ImportRow(row)
                    Else
                        For Each ip As Long In GetIPv4Address()
                            'Если IP входит в диапазон IP, то запись включается в папки.
                            If ip >= IP1 And ip <= IP2 And DISTRIB_BY_IP Is Nothing Then
                                DISTRIB_BY_IP = row.Folder
                                Exit For
                            End If
                        Next
                    End If
                Next
                'Установка папки по родительскому IP
                If DISTRIB_BY_IP Is Nothing Then
                    ' Fallback used when no range matched: find the cached folder whose path is
                    ' the literal {DISTRIB_BY_IP} token and take its parent folder's path instead.
                    For Each Folder As MyPrograms.ProgramFoldersRow In Folders
                        If Not Folder.IsFolderNull Then
                            If Folder.Folder = "{DISTRIB_BY_IP}" Then
                                For Each FolderParent As MyPrograms.ProgramFoldersRow In Folders
                                    If Folder.ParentFolderID = FolderParent.FolderID Then
                                        DISTRIB_BY_IP = FolderParent.Folder
                                        ' GoTo leaves both nested loops as soon as a parent is
                                        ' found, so the first placeholder row with a cached parent
                                        ' wins.
                                        GoTo setbyip
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
setbyip:

                dat.Dispose()
                tblFolders.Dispose()
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the expanded path of a cached folder, or "" when the ID is not cached or an error
    ''' occurs. If the cache is empty it loads it first.
    ''' </summary>
    Public Shared Function GetFolder(FolderID As Long) As String
        GetFolder = ""
        Dim FolderSourceRow As MyPrograms.ProgramFoldersRow
        Dim FolderSource As String
        Try
            If Folders.Rows.Count = 0 Then
                SetArcFolders()
            End If
            FolderSourceRow = Folders.FindByFolderID(FolderID)
            If Not FolderSourceRow Is Nothing Then
                FolderSource = FolderSourceRow.Folder
                ' The stored folder text goes through GetFileName so that tokens, environment
                ' variables and wildcards inside it are resolved.
                GetFolder = GetFileName("", FolderSource)

            Else

                GetFolder = ""
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Function
    ''Purpose     : Определение адреса файла подобно umod перед его запуском
    Public Shared Function ProgActivate(row As MyPrograms.ProgramFilesRow, Optional ProgID As Long = 0, Optional IsActivate As Boolean = True) As Boolean
        ' Starts a catalog entry. A nonzero ProgID replaces the passed row with the one loaded
        ' from the database. The Tag values "setup" and "exit" are special actions. Every other
        ' entry is installed from its archive when it has one, then checked, then launched with
        ' its expanded parameters if IsActivate is True.
        ProgActivate = False
        Try
            If ProgID <> 0 Then
                Dim tbl As New MyProgramsTableAdapters.ProgramFilesTableAdapter
                Dim dat As New MyPrograms.ProgramFilesDataTable()
                dat = tbl.GetProgramByID(ProgID)
                If dat.Rows.Count > 0 Then
                    row = dat.Rows(0)
                Else
                    MsgBox("Программы с индификатором " & ProgID & " нет в базе данных!", MsgBoxStyle.Critical, "Администратор")
                    Exit Function
                End If
            End If
            ProgActivate = True
            SetArcFolders()

            ' A row whose Tag is null makes ToLower throw. The outer Catch then shows the error
            ' and returns False.
            Select Case row.Tag.ToLower
                Case "setup"
                    ProgActivate = InstallProgram(row, row.FolderZipID)
                    If Not ProgActivate Then Exit Function
                    ' After a successful self-install the application restarts into the newest
                    ' executable. A failed install returns False without restarting.
                    Reload()
                    Exit Function
                Case "exit"
                    Application.Exit()
                    Exit Function
            End Select

            Dim FileName, FolderApp As String
            ' The entry goes ahead only if it names a folder or an application file. Otherwise the
            ' archive-missing message is shown.
            If row.FolderAppID <> 0 Or "" <> row.FileApp Then
                FolderApp = GetFolder(row.FolderAppID)
                FileName = GetFileName(FolderApp, row.FileApp)
                If Not row.IsFileZipNull Then
                    ProgActivate = InstallProgram(row, row.FolderZipID)
                    ' The file name is resolved again after the install because a wildcard may now
                    ' match a newly extracted file.
                    FileName = GetFileName(FolderApp, row.FileApp)
                End If

                Dim ProgName As String = ""
                ' ProgramExists fills ProgName with the path it checked, so the error message
                ' below can name the missing part.
                If FileName <> "" And ProgramExists(row, ProgName) Then
                    Dim Param As String
                    ' Parameters use the same token and wildcard expansion as the file name,
                    ' relative to the program folder.
                    Param = GetFileName(FolderApp, row.Params)
                    If IsActivate Then
                        ProgActivate = ExecuteProgram(FileName, Param)
                    End If
                Else
                    MyLog.AddLog(TraceEventType.Information, "Приложение не установлено: " & FileName, FolderApp)
                    MsgBox("Проверьте ПАПКИ и ФАЙЛЫ приложения " & FileName & ", а именно, " & ProgName & ". Если они не существуют, удалите zip архив и разархивируйте данные повторно или вручную. " & _
                            "Используйте правую кнопку мыши для доступа к файлам.", MsgBoxStyle.Critical, "Администратор")
                    ProgActivate = False
                End If

            Else
                MsgBox("Архив программы не найден, поэтому программа не может быть запущена!", MsgBoxStyle.Critical, "Администратор")
                ProgActivate = False

            End If

        Catch ex As Exception

            MsgBox(ex.Message & ": " & row.FileApp, MsgBoxStyle.Critical, "Администратор")
            MyLog.AddLog(ex, "Ошибка")
            ProgActivate = False
        End Try
    End Function

    ''' <summary>
    ''' Checks the file or folder named in the row's parameters. Parameters of two characters or
    ''' fewer count as present. Otherwise the first quoted part is resolved against the program
    ''' folder. When the parameters contain no quote, nothing sets the result and it stays False.
    ''' </summary>
    Public Shared Function ProgramExists(row As MyPrograms.ProgramFilesRow, Optional ByRef ProgName As String = "") As Boolean
        Try
            Dim FileName As String
            If row.Params.Length <= 2 Then
                ProgramExists = True
                Exit Function
            End If
            If InStr(row.Params, """") > 0 Then
                ' a(1) is the text between the first pair of quotes. For example,
                ' "C:\Data\file.db" /r gives C:\Data\file.db.
                Dim a() As String = row.Params.Split(""""c)
                FileName = a(1)
                If InStr(FileName, "*") > 0 Then FileName = GetLastFileByName(FileName)

                Dim appFolderName As String
                appFolderName = GetFolder(row.FolderAppID)
                ProgName = appFolderName & " " & FileName
                FileName = GetFileName(appFolderName, FileName, ProgName)
                ' A trailing backslash marks the value as a folder, so directory existence is
                ' checked instead of file existence.
                If Right(FileName, 1) = "\" Then
                    ProgramExists = Directory.Exists(FileName)
                Else
                    ProgramExists = File.Exists(FileName)
                End If
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
            My.Application.Log.WriteException(ex, TraceEventType.Critical, "Проверка существования программы. " & ex.StackTrace)
        End Try


    End Function
    ''' <summary>
    ''' Restarts into the newest executable (greatest name) found next to the running one.
    ''' </summary>
    Public Shared Sub Reload()
        Try
            Dim newapp As String
            newapp = GetLastFile("", "ByName")
            Dim folderPath As String = System.IO.Path.GetDirectoryName(Setup.File_Exe)
            ' Application.Exit only asks the message loops to close, so the lines after it still
            ' run and start the new process.
            Application.Exit()
            Dim ps As New Process
            ps.StartInfo.FileName = System.IO.Path.Combine(folderPath, newapp)
            ps.Start()
            MyLog.AddLog(TraceEventType.Information, "Перезагрузка программы", "Reload")
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Sub
    ''' <summary>
    ''' Execute a process under the current Windows identity.
    ''' </summary>
    ''' <param name="fileName">The name of the executable file meant to be 
    ''' spawned as a process. Whether the file is considered an executable is 
    ''' determined by Windows based on the file's extension. If the file is an 
    ''' executable, it will be run as a process, just as if the user 
    ''' double-clicked the file in a Shell window. If the file is not an 
    ''' executable, the file will be "opened" by the default application 
    ''' associated with the file's extension, just as if the user double-
    ''' clicked the file in a Shell window. If Windows does not consider the 
    ''' file to be executable by either route, an exception will be thrown. If 
    ''' a relative path is not specified in the file parameter, the executing 
    ''' assembly's startup path will be searched first, then the System search 
    ''' path will be used to locate it.</param>
    ''' <param name="arguments">Optional. The argument list to be passed to the 
    ''' file (if an executable) when the process is started. If the file is 
    ''' not an executable, then this parameter will be ignored.</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteProgram(fileName As String,
                            arguments As String) As Boolean

        ' Starts a file or URL with the shell. For local files that have an extension, it checks
        ' existence only when a backslash shows that a path was given. A bare file name is passed
        ' through so the shell can search for it, and URLs beginning with "http" skip the check.
        Dim proc As Process = Nothing
        Dim fileExists As Boolean = False
        ExecuteProgram = False

        Try
            ' Check whether the file exists.
            Dim ext As String = IO.Path.GetExtension(fileName)
            If ext <> "" And Left(fileName, 4) <> "http" Then
                ' A missing file given with a path shows the message, leaves fileExists False and
                ' returns False without starting anything.
                If IO.File.Exists(fileName) = False Then
                    'Пробуем in path если указан только файл

                    If InStr(fileName, "\") Then
                        MsgBox("Программа не установлена: " & fileName, MsgBoxStyle.Critical, "Админ")
                    Else
                        fileExists = True
                    End If
                Else
                    fileExists = True

                End If
            Else
                fileExists = True

            End If

            If fileExists = True Then

                ' Set up a ProcessInfo structure to describe the process we 
                ' want to execute.
                proc = New Process
                proc.StartInfo.FileName = fileName
                proc.StartInfo.Arguments = arguments

                ' Execute the process.
                proc.Start()

                ' Return True to indicate the process was started without 
                ' throwing an exception.
                ExecuteProgram = True
                MyLog.AddLog(TraceEventType.Information, "Запущено приложение", "Открыт файл: " & fileName & ", параметры: " & arguments)

            End If
        Catch ex As Exception

            ExecuteProgram = False
            MsgBox(ex.Message & ": " & fileName, MsgBoxStyle.Critical)
            MyLog.AddLog(ex, "Ошибка")


        Finally
        End Try
        ' Close and Dispose only release this object's handle; the started process keeps running.
        If Not proc Is Nothing Then
            proc.Close()
            proc.Dispose()
        End If


    End Function
    ' This runs an external process and captures output.
    Private Shared Sub RunTheCommand(ByVal TheCommand As String,
        ByVal TheArguments As String)
        ' Runs a command with no window and shows anything it writes to standard error. Standard
        ' output is not redirected.
        Try
            ' Start the process with redirection.
            Dim ThisProc As New Process()
            Dim TheOutput As String = ""
            With ThisProc.StartInfo
                .FileName = TheCommand
                .Arguments = TheArguments
                .UseShellExecute = False
                .RedirectStandardError = True
                .CreateNoWindow = True
            End With
            ' Standard error is read to the end before WaitForExit. This avoids blocking on a full
            ' error pipe while waiting for the process to exit.
            ThisProc.Start()

            ' Read the output and display errors.
            TheOutput = ThisProc.StandardError.ReadToEnd()
            ThisProc.WaitForExit()
            ThisProc.Close()
            If TheOutput <> "" Then
                MsgBox(TheOutput)
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description, "Process Error",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>The catalog's own arguments joined for a relaunch, those with spaces quoted.</summary>
    Public Shared Function QuotedCommandLine() As String
        ' For example, the arguments a b and c give "a b" c.
        Return String.Join(" ", My.Application.CommandLineArgs.Select(Function(a) If(a.Contains(" "), """" & a & """", a)))
    End Function
    ''' <summary>
    ''' Return the name of the most recent .exe file.
    ''' </summary>
    ''' <param name="File_Exe"></param>
    ''' <returns></returns>
    ''' <remarks>Addendum:
    ''' Usage modified to return the app name itself if a newer version
    '''  is not found.</remarks>
    Public Shared Function GetLastFile(ByVal File_Exe) As String
        ' Takes a path whose file name may contain wildcards. It returns the full path of the
        ' matching file that sorts last by string comparison in that folder, or "" if none match
        ' or an error occurs.
        GetLastFile = ""
        Try
            Dim myFileInfoArray() As System.IO.FileInfo
            Dim direkt As System.IO.DirectoryInfo
            Dim fi As System.IO.FileInfo
            Dim fn As String = ""
            Dim folderName As String = System.IO.Path.GetDirectoryName(File_Exe)
            direkt = New System.IO.DirectoryInfo(folderName & "\")
            myFileInfoArray = direkt.GetFiles(Path.GetFileName(File_Exe))
            For Each fi In myFileInfoArray
                ' The "" test lets the first file become the starting value. After that, a later
                ' name replaces it only if it compares greater.
                If (GetLastFile < direkt.FullName & fi.Name) Or GetLastFile = "" Then
                    GetLastFile = direkt.FullName & fi.Name
                End If
            Next fi
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Function
#Region "GetFileDate,DownloadFile"
    ''' <summary>
    ''' Fetches an archive into SafeFileName. Any existing target is deleted first. URLs (http,
    ''' https, ftp) are downloaded through a progress window, and anything else is copied with the
    ''' file system's own progress and error dialogs. Failures are logged and return False.
    ''' </summary>
    Public Shared Function DownloadFile(ByRef FileName As String, SafeFileName As String) As Boolean
        Try
            DownloadFile = False
            If System.IO.File.Exists(SafeFileName) Then
                FileIO.FileSystem.DeleteFile(SafeFileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If
            Dim r As Regex = New Regex("(http|ftp|https):\/\/[\S]+")
            If r.IsMatch(FileName) Then
                Dim pb As New ZipProgressWeb
                pb.Show()
                DownloadFile = pb.LoadUrlFile(FileName, SafeFileName)
                pb.Close()
                pb.Dispose()

            Else
                FileIO.FileSystem.CopyFile(FileName, SafeFileName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                DownloadFile = True
            End If
            MyLog.AddLog(TraceEventType.Information, "Загружен файл", "Загружен из " & FileName & " в " & SafeFileName)

        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Function

    ''' <summary>
    ''' Gets the last-modified time of a URL or local file into LastWriteTime. URLs are requested
    ''' with a 10-second timeout and the response's Last-Modified value is used; any failure returns
    ''' False. A missing local file also returns False and leaves LastWriteTime unchanged.
    ''' </summary>
    Public Shared Function GetFileDate(ByVal strFileName As String, ByRef LastWriteTime As System.DateTime) As Boolean
        Dim r As Regex = New Regex("(http|ftp|https):\/\/[\S]+")
        GetFileDate = False
        If r.IsMatch(strFileName) Then
            Try
                Dim MyHttpWebRequest As HttpWebRequest = CType(HttpWebRequest.Create(strFileName), HttpWebRequest)
                MyHttpWebRequest.Timeout = 10000
                Dim MyHttpWebResponse As HttpWebResponse = CType(MyHttpWebRequest.GetResponse, HttpWebResponse)
                LastWriteTime = MyHttpWebResponse.LastModified
                MyHttpWebResponse.Close()
                MyHttpWebRequest.Abort()
                Return True
            Catch
                'Получаем отрицательный ответ, что не получилось
                Return False
            End Try
        Else
            If IO.File.Exists(strFileName) Then
                Dim f As New FileInfo(strFileName)
                LastWriteTime = f.LastWriteTime
                Return True
            End If
        End If
    End Function
#End Region
#Region "Манифест"
    '0 Обновление не требуется
    '1 Требуется обновление программы
    '-1 Обновление файлов не найдено (
    Public Shared Function CompareManifest(DistribManifest As String, ProgManifest As String) As Long
        ' Decides whether a local copy must be refreshed by comparing modification times.
        ' Identical paths (ignoring case) give 0. An unreadable source gives -1. A missing local
        ' copy gives 1. A source newer than the local copy gives 1. Otherwise the result is 0, and
        ' an exception also leaves 0.
        Dim DistribManifestTime As Date
        Dim ProgManifestTime As Date
        Try
            CompareManifest = 0
            If DistribManifest.ToLower = ProgManifest.ToLower Then
                CompareManifest = 0
                Exit Function
            End If
            If GetFileDate(DistribManifest, DistribManifestTime) = False Then
                CompareManifest = -1
                Exit Function
            End If
            If GetFileDate(ProgManifest, ProgManifestTime) = False Then
                CompareManifest = 1
                Exit Function
            End If

            ' Only a strictly newer source triggers an update. For example, equal times fall
            ' through and the result stays 0.
            If DistribManifestTime > ProgManifestTime Then
                CompareManifest = 1
                Exit Function
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        Finally

        End Try
    End Function
#End Region

    ''' <summary>
    ''' Expands %variables% in a folder path. Unknown names are left unchanged.
    ''' </summary>
    Public Shared Function GetFolderName(FolderName As String) As String
        GetFolderName = WshShell.ExpandEnvironmentStrings(FolderName)
    End Function

    ''Purpose     : корректный поиск главного исполняемого файла (u_search для проектов) в папке не содержащей лишние ехе
    Public Shared Function GetLastFile(Optional ByVal root As String = "", Optional FlagSort As String = "ByName", Optional FileTemplate As String = "*.exe") As String
        ' Finds the program's own executable in a folder. ByName keeps the greatest name that
        ' matches the assembly-name pattern and is not a *.vshost.exe. Any other FlagSort value
        ' returns the most recently written file matching FileTemplate, with no name filter.
        GetLastFile = ""
        Try
            Dim AppStartFile As String
            Dim myFileInfoArray() As System.IO.FileInfo
            Dim direkt As System.IO.DirectoryInfo
            Dim fi As System.IO.FileInfo
            Dim fn As String = ""
            Dim dt As Date
            ' With no root given, the folder of the running executable is searched.
            If root = "" Then root = System.IO.Path.GetDirectoryName(File_Exe)
            direkt = New System.IO.DirectoryInfo(root)
            myFileInfoArray = direkt.GetFiles(FileTemplate)
            AppStartFile = My.Application.Info.AssemblyName
            ' The assembly name is cut after its last dot and "*" is appended. For example,
            ' "Cat.Main" gives "Cat.*". A name without a dot gives just "*", which matches every
            ' file.
            AppStartFile = Left(AppStartFile, InStrRev(AppStartFile, ".")) & "*"

            If FlagSort = "ByName" Then
                For Each fi In myFileInfoArray
                    ' Name order is used so that later builds with higher version suffixes win.
                    ' For example, App.2.exe beats App.1.exe.
                    If ((GetLastFile < fi.Name) Or GetLastFile = "") And fi.Name Like AppStartFile And Not fi.Name Like "*.vshost.exe" Then
                        GetLastFile = fi.Name
                    End If
                Next fi
            Else
                ' Only files written after 1 January 2000 can be chosen. If none qualify, the
                ' result is "".
                dt = DateSerial(2000, 1, 1)
                For Each fi In myFileInfoArray
                    If dt < fi.LastWriteTime Then
                        dt = fi.LastWriteTime
                        GetLastFile = fi.Name
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "setup")
            MyLog.AddLog(ex, "Ошибка")

        End Try

    End Function
    ''Purpose     : Проверяет самы поздний файл учитывая подстановочные знаки
    Public Shared Function GetLastFileByName(FileName As String) As String
        ' Resolves a wildcard path to the matching file whose full path sorts last. A leading ".\"
        ' is taken relative to the folder App.Folder returns. A missing folder or no match gives
        ' "".
        GetLastFileByName = ""
        Dim myFileInfoArray() As System.IO.FileInfo
        Dim direkt As System.IO.DirectoryInfo
        Dim fi As System.IO.FileInfo
        Dim fn As String = ""
        Dim f As String
        Dim ff As String
        Try
            If FileName.StartsWith(".\") Then FileName = System.IO.Path.Combine(App.Folder(App.FolderType.CatalogApplications, False), FileName.Substring(2))
            f = System.IO.Path.GetDirectoryName(FileName)
            If System.IO.Directory.Exists(f) Then
                ff = System.IO.Path.GetFileName(FileName)
                direkt = New System.IO.DirectoryInfo(f)
                myFileInfoArray = direkt.GetFiles(ff)
                For Each fi In myFileInfoArray
                    ' Full paths are compared, but all of them share the same folder, so the file
                    ' name decides.
                    If fi.FullName > GetLastFileByName Then
                        GetLastFileByName = fi.FullName
                    End If
                Next fi
            End If

        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")

        End Try
    End Function
    ''' <summary>
    ''' With "App.UserFolder", returns the configured user folder after replacing the two
    ''' placeholders. Replace without a compare argument matches them only in this exact lower case.
    ''' Any other flag returns the application's own folder.
    ''' </summary>
    Public Shared Function CatalogGetFolder(Optional Flag As String = "") As String
        If Flag = "App.UserFolder" Then
            Dim Folder As String
            Folder = Config.GetValue("App.UserFolder", GetType(String), False)
            Folder = Replace(Folder, "%userprofile%", Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
            Folder = Replace(Folder, "%applicationdata%", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
            Return Folder
        Else
            Return GetPathApplication("")

        End If
    End Function

#Region "Ярлык для приложения"

    ''' <summary>
    ''' Keeps the catalog's desktop shortcut pointing at the newest executable by name, or at
    ''' CatalogExe when one is given. In a debug build it does nothing unless IsCreate is True. It
    ''' returns True whenever the shortcut name has more than one character.
    ''' </summary>
    Public Shared Function CreateShortCutOnDesktop(Optional CatalogExe As String = "", Optional IsCreate As Boolean = False, Optional ShortcutName As String = "", Optional Arguments As String = "") As Boolean
        Try
            CreateShortCutOnDesktop = False
            If IsDebug And IsCreate = False Then Exit Function

            Try
                If ShortcutName = "" Then
                    ShortcutName = Config.GetValue("App.ShortcutName", GetType(String), False)
                End If
                If AppUserFolder = "" Then
                    AppUserFolder = IO.Path.Combine(CatalogGetFolder(), "Каталог/")
                End If
            Catch ex As Exception
                ' If reading the configuration fails, a fixed shortcut name is used so the
                ' shortcut can still be created.
                ShortcutName = "Navigator"
            End Try

            If ShortcutName.Length > 1 Then
                Dim DesktopPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory) & "\" & ShortcutName & ".lnk"
                Dim MyShortcut As IWshRuntimeLibrary.IWshShortcut
                Dim NewTargetPath As String
                ' The existing .lnk is opened if present, so an unchanged target causes no
                ' rewrite.
                MyShortcut = WshShell.CreateShortcut(DesktopPath)

                ' The path is built from the running executable's folder and GetLastFile's name,
                ' so after an update the shortcut follows the new build.
                NewTargetPath = System.IO.Path.GetDirectoryName(Setup.File_Exe) & "\" & GetLastFile("", "ByName")
                If CatalogExe <> "" Then NewTargetPath = CatalogExe
                If MyShortcut.TargetPath <> NewTargetPath Then
                    With MyShortcut
                        .TargetPath = NewTargetPath
                        .WindowStyle = 1
                        '         1. Open normal window  ( WindowStyle = 1 )
                        '         3. Open Maximized window  ( WindowStyle = 3 )
                        '         7. Open Minimized window  ( WindowStyle = 7 )
                        .Description = "Каталог программ zalrovel.ru. Версия от " & IO.File.GetLastWriteTime(.TargetPath)
                        .WorkingDirectory = System.IO.Path.GetDirectoryName(NewTargetPath)
                        .IconLocation = NewTargetPath & ", 0"  'Icon image file and position in file (usually 0) or ICO file name
                        .Save()
                    End With
                End If
                Try
                Catch ex As Exception

                End Try
                CreateShortCutOnDesktop = True
            End If
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
            CreateShortCutOnDesktop = False
        End Try

    End Function
#End Region
End Class

End Namespace
