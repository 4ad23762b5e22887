' Fills the Result list view with system and session details when the form loads. Each entry is a
' "label;value" string that is split on semicolons, so the label and the value land in separate
' columns. After the fixed entries it adds one row that lists every logical drive, then one row
' for each group in galdelix.Win.Roles.groups.
Imports galdelix.Win.Roles
Imports sync
Imports System.Data.SqlClient
Imports galdelix.Win
Imports System.IO


Public Class SetiingALL

#Region "Form control"

    Private Sub SetiingALL_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddSettingALL()
    End Sub

    Private Sub AddSettingALL()
        Dim str As String = ""
        ' Clearing first stops a second call from adding the rows twice.
        Result.Items.Clear()
        Dim FileInfo As System.IO.FileInfo = New System.IO.FileInfo(Application.ExecutablePath)

        ' The connection string is parsed only to read its Data Source, which is the settings
        ' file's path; Item throws if that key is absent.
        Dim db As New Data.Common.DbConnectionStringBuilder
        db.ConnectionString = My.MySettings.Default.ConnectionString
        Dim strpath As String = CStr(db.Item("Data Source"))

        ' Replacing the placeholder with the executable's folder gives FileInfo a real path, for
        ' example "|DataDirectory|\x.db" becomes that folder plus "\x.db".
        strpath = strpath.Replace("|DataDirectory|", My.Application.Info.DirectoryPath)
        Dim infile = New System.IO.FileInfo(strpath)

        ' The high-resolution timer counts from the start of the system without wrapping (TickCount
        ' turns negative after 24.9 days); 9135 s shows as "2.537" hours because Mid keeps five
        ' characters.
        Dim allstring As String() = {"Пользователь;" & System.Environment.UserName.ToString(),
                                     "Домен;" & System.Environment.UserDomainName.ToString(),
                                     "Компьютер;" & System.Environment.MachineName.ToString(),
                                     "Версия MsAccess;" & MsOffice.GetAppVersion("Access") & ";",
                                     "Файл интерфейса;" & FileInfo.Name.ToLower & " от " & FileInfo.LastWriteTime & ";",
                                     "Файл настроек;" & infile.Name & " от " & infile.LastWriteTime,
                                     "Версия Windows;" & System.Environment.OSVersion.ToString(),
                                     "Runtime;" & System.Environment.Version.ToString(),
                                     "Время Uptime;" & Mid(CStr(Stopwatch.GetTimestamp / Stopwatch.Frequency / 3600), 1, 5) & " часов",
                                     "Системный каталог;" & System.Environment.SystemDirectory.ToString(),
                                     "Текущий каталог;" & System.Environment.CurrentDirectory.ToString(),
                                     "Память WorkingSet;" & System.Environment.WorkingSet.ToString(),
                                     "CommandLine;" & System.Environment.CommandLine.ToString()
                                     }

        For Each str In allstring
            ' Strings ending in ";" (the Access version and the interface file) split into three
            ' parts, so those rows get an extra empty column; every row uses image index 0.
            Dim newItem As New ListViewItem(Split(str, ";"), 0)
            Result.Items.Add(newItem)
        Next

        str = "Диски;"
        ' The drive roots are joined with trailing spaces, for example "C:\ D:\ ".
        For i As Integer = 0 To System.Environment.GetLogicalDrives().Length - 1
            str &= System.Environment.GetLogicalDrives()(i) & " "
        Next
        Dim NewItem1 As New ListViewItem(Split(str, ";"), 0)
        Result.Items.Add(NewItem1)

        For Each group In galdelix.Win.Roles.groups
            str = "Входит в группу;" & group
            Dim newItem As New ListViewItem(Split(str, ";"), 0)
            Result.Items.Add(newItem)
        Next group


    End Sub

#End Region

End Class
