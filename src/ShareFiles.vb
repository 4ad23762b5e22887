' Lists the files open on a chosen Windows server, or its sessions, through the ADSI WinNT
' provider, and disconnects the checked entries with openfiles.exe. A second tab lists the
' configured Access folders and opens or compacts a database with msaccess.exe. tblServers is
' loaded on Load and fills the domain and server boxes. tblParams is loaded only when tab 1 is
' entered, and SettingTab reads it. IsViewFiles records which list Result shows, so the delete and
' server-change handlers refresh that same view.
Imports System.DirectoryServices

Public Class ShareFiles

    ''' <summary>
    ''' The FolderAccess rows, reread each time tab 1 is selected. SettingTab loops over them, so it
    ''' relies on that tab having been opened first.
    ''' </summary>
    Private tblParams As DataSetArc.Program_ParametersDataTable
    ''' <summary>
    ''' The Servers rows, each ParameterValue written as "domain\server". Load reads them once, and
    ''' Server_GotFocus reads them again to filter servers by domain.
    ''' </summary>
    Private tblServers As DataSetArc.Program_ParametersDataTable
    ''' <summary>
    ''' The default password of the folder row last matched in SettingTab. The User button copies it
    ''' back into PasswordMDW.
    ''' </summary>
    Private Password As String = ""
    ''' <summary>
    ''' True after TypeFiles and False after TypeSessions. ButDelete uses it to read the right
    ''' column and to redraw the same list.
    ''' </summary>
    Private IsViewFiles As Boolean = True
    Private Servers As Hashtable

    ''' <summary>
    ''' Fills Domen and Server with the distinct halves of every Servers row. For example,
    ''' "CORP\FS1" adds CORP and FS1. Server gets servers of every domain here; Server_GotFocus
    ''' narrows the list later. The first entries are then selected and their open files shown.
    ''' </summary>
    Private Sub InfoSessions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSetArcTableAdapters.Program_ParametersTableAdapter
        tblServers = ds.GetData("Servers")
        Dim strDomen() As String
        For Each SerRow As DataSetArc.Program_ParametersRow In tblServers
            strDomen = Split(SerRow.ParameterValue, "\")
            If Not Domen.Items.Contains(strDomen(0)) Then Domen.Items.Add(strDomen(0))
            If Not Server.Items.Contains(strDomen(1)) Then Server.Items.Add(strDomen(1))
        Next
        ds.Dispose()

        ' Both boxes are filled from the same rows, so Server has items whenever Domen does.
        If Domen.Items.Count > 0 Then
            Domen.Text = Domen.Items(0)
            Server.Text = Server.Items(0)
        End If
        TypeFiles(Domen.Text, Server.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds Result as a two-column list of each resource open on the server's LanmanServer
    ''' object, showing its path and user. Any failure outside a single item ends in a message box.
    ''' </summary>
    Private Sub TypeFiles(ByVal myDomen As String, ByVal myServer As String)
        Try
            IsViewFiles = True
            ' Clear removes columns as well as items, so the headers are rebuilt on each call.
            ' This lets the file and session views use different columns.
            Result.Clear()
            Dim lWidth() As Integer = {350, 100}
            Dim strHeader() As String = {"Имя файла", "Пользователь"}
            Dim iCount As Long
            For iCount = 0 To strHeader.Length - 1
                Result.Columns.Add(strHeader(iCount).ToString, lWidth(iCount))
            Next
            'Вывод списка сеансов
            Result.Items.Clear()
            Dim strPath As String = String.Format("WinNT://{0}/{1}/LanmanServer", myDomen, myServer)
            Dim newEntry As DirectoryEntry = New DirectoryEntry(strPath)
            Dim iasFO As ActiveDs.IADsFileServiceOperations = DirectCast(newEntry.NativeObject, ActiveDs.IADsFileServiceOperations)
            Dim sArr(1) As String
            If Not iasFO Is Nothing Then
                For Each obj As ActiveDs.IADsResource In iasFO.Resources
                    ' An item whose properties cannot be read is skipped, and the rest are still
                    ' listed.
                    Try
                        sArr(0) = obj.Path
                        sArr(1) = obj.User
                        Result.Items.Add(New ListViewItem(sArr, 0, Result.ForeColor, Color.White, Result.Font))
                    Catch ex As Exception
                    End Try
                Next
            End If
            newEntry.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern as TypeFiles with three columns: session name, user and computer.
    ''' There is no try block per item, so one unreadable session stops the listing and shows the
    ''' message.
    ''' </summary>
    Private Sub TypeSessions(ByVal myDomen As String, ByVal myServer As String)
        Try
            IsViewFiles = False
            Result.Clear()
            Dim lWidth() As Integer = {250, 100, 100}
            Dim strHeader() As String = {"Имя сессии", "Пользователь", "Компьютер"}
            Dim iCount As Long
            For iCount = 0 To strHeader.Length - 1
                Result.Columns.Add(strHeader(iCount).ToString, lWidth(iCount))
            Next
            'Вывод списка сеансов
            Result.Items.Clear()
            Dim strPath As String = String.Format("WinNT://{0}/{1}/LanmanServer", myDomen, myServer)
            Dim newEntry As DirectoryEntry = New DirectoryEntry(strPath)
            Dim iasFO As ActiveDs.IADsFileServiceOperations = DirectCast(newEntry.NativeObject, ActiveDs.IADsFileServiceOperations)
            Dim sArr(2) As String
            If Not iasFO Is Nothing Then
                For Each obj As ActiveDs.IADsSession In iasFO.Sessions
                    sArr(0) = obj.Name
                    sArr(1) = obj.User
                    sArr(2) = obj.Computer
                    Result.Items.Add(New ListViewItem(sArr, 0, Result.ForeColor, Color.White, Result.Font))
                Next
            End If
            newEntry.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Private Sub ButFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFiles.Click
        TypeFiles(Domen.Text, Server.Text)
    End Sub

    Private Sub ButSessions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSessions.Click
        TypeSessions(Domen.Text, Server.Text)
    End Sub

    ''' <summary>
    ''' The dialog starts at the current folder, and a folder is loaded only on OK.
    ''' </summary>
    Private Sub ButFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButFolder.Click
        FolderBrowserDialog1.SelectedPath = FolderMDB.Text
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            SettingTab(FolderBrowserDialog1.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' FileMDB gets the .mdb, .accdb and .mdw files of the folder, and FileMDW gets the .mdw files.
    ''' Each box takes its first entry. A matching FolderAccess row then overrides those choices,
    ''' the user and the password.
    ''' </summary>
    Private Sub SettingTab(ByVal Folder As String)
        ' This must come before AddItems, which reads the folder from FolderMDB.Text and not from
        ' the argument.
        FolderMDB.Text = Folder
        ' The login name is used only when the box is empty. A matching row below replaces it
        ' anyway.
        If UserName.Text = "" Then UserName.Text = Environment.UserName
        With FileMDB
            .Items.Clear()
            AddItems(.Items, "*.mdb")
            AddItems(.Items, "*.accdb")
            AddItems(.Items, "*.mdw")
            If .Items.Count > 0 Then
                .Text = .Items(0).ToString
                ' TypeFileInfo is called only when a file was found, since it reads FileMDB.Text.
                TypeFileInfo()
            Else
                .Text = ""
            End If
        End With
        With FileMDW
            .Items.Clear()
            AddItems(.Items, "*.mdw")
            If .Items.Count > 0 Then
                .Text = .Items(0).ToString
            Else
                .Text = ""
            End If
        End With

        For Each MyRow As DataSetArc.Program_ParametersRow In tblParams
            ' The folder match ignores case, and the first matching row wins. Its password is also
            ' kept in Password for the "..." button. Only the part before any ";" is the folder.
            If MyRow.Parameter = "FolderAccess" AndAlso StrComp(Split(MyRow.ParameterValue, ";")(0), Folder, CompareMethod.Text) = 0 Then
                ' The row's DefaultMDB and DefaultMDW are joined to the folder. For example,
                ' "\\FS1.CORP\db" and "a.mdb" give "\\FS1.CORP\db\a.mdb", even if that file was
                ' not listed.
                Password = MyRow.DefaultPWD
                PasswordMDW.Text = MyRow.DefaultPWD
                'Файлы MDB
                If MyRow.DefaultMDB <> "" Then FileMDB.Text = IO.Path.Combine(Folder, MyRow.DefaultMDB)
                'Файл MDW
                If MyRow.DefaultMDW <> "" Then FileMDW.Text = IO.Path.Combine(Folder, MyRow.DefaultMDW)
                'Пользователь
                UserName.Text = MyRow.DefaultUser
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends the full paths of the files in the top level of FolderMDB.Text that match the
    ''' pattern. If the folder does not exist, nothing is added.
    ''' </summary>
    Private Sub AddItems(ByVal Items As ComboBox.ObjectCollection, ByVal strFilter As String)
        If IO.Directory.Exists(FolderMDB.Text) Then
            Dim arr = IO.Directory.GetFiles(FolderMDB.Text, strFilter, IO.SearchOption.TopDirectoryOnly)
            For Each file As String In arr
                Items.Add(file)
            Next
        End If
    End Sub

    ''' <summary>
    ''' With a workgroup file the arguments are the quoted database path plus /wrkgrp, /user and
    ''' /pwd. With an empty FileMDW, only the quoted database path is passed.
    ''' </summary>
    Private Sub ButOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButOK.Click
        Try
            'Запускаем базу на открытие
            Dim strArg As String = String.Format("""{0}"" /wrkgrp ""{1}"" /user ""{2}"" /pwd ""{3}""", FileMDB.Text, FileMDW.Text, UserName.Text, PasswordMDW.Text)
            If FileMDW.Text = "" Then strArg = String.Format("""{0}""", FileMDB.Text)
            Process.Start("msaccess.exe", strArg)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Private Sub TypeFileInfo()
        Dim fileInfo As New IO.FileInfo(FileMDB.Text)
        ' Bytes are divided twice by 1024, so 5242880 bytes show as "5.00 МБ".
        lblFileSize.Text = String.Format("{0:0.00} МБ", fileInfo.Length / 1024 / 1024)
        lblDateUpdated.Text = String.Format("{0:dd.MM.yyyy HH:mm:ss}", fileInfo.LastWriteTime)
        lblDateNow.Text = String.Format("{0:dd.MM.yyyy HH:mm:ss}", Now)
    End Sub

    ''' <summary>
    ''' Runs Access with /excl /compact and waits for it to exit, then compares the file sizes
    ''' before and after. The size labels are refreshed whatever the exit code, but the summary
    ''' appears only on exit code 0.
    ''' </summary>
    Private Sub ButCompact_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButCompact.Click
        Try
            'Сжимаем базу
            Dim strArg As String = String.Format("""{0}"" /excl /compact /wrkgrp ""{1}"" /user ""{2}"" /pwd ""{3}""", FileMDB.Text, FileMDW.Text, UserName.Text, PasswordMDW.Text)
            If FileMDW.Text = "" Then strArg = String.Format("""{0}"" /excl /compact", FileMDB.Text)
            Dim fileInfo As New IO.FileInfo(FileMDB.Text)
            Dim lBefore As Long = fileInfo.Length
            Dim pr As Process = Process.Start("msaccess.exe", strArg)
            ' The wait is needed so that lAfter is read after the compaction has finished.
            pr.WaitForExit()
            Dim fileAfter As New IO.FileInfo(FileMDB.Text)
            Dim lAfter As Long = fileAfter.Length
            TypeFileInfo()
            ' CInt rounds to the nearest whole number. For example, 10 MB shrunk to 4 MB gives 100
            ' - CInt(40) = 60 percent.
            Dim lPercent As Long = 100 - CInt(100 * lAfter / lBefore)
            If pr.ExitCode = 0 Then
                Dim strText As String = String.Format("База данных: {0} сжата на" & vbNewLine & "{1} процент(ов). Размер базы = {2:0.00} МБ, cтал = {3:0.00} МБ", FileMDB.Text, lPercent, lBefore / 1024 ^ 2, lAfter / 1024 ^ 2)
                MsgBox(strText, MsgBoxStyle.Information, "Администратор")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Private Sub FileMDB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileMDB.SelectedIndexChanged
        TypeFileInfo()
    End Sub

    Private Sub Result1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Result1.DoubleClick
        ' Switches to the sessions/files tab, then derives the server from the selected database
        ' path as described below.
        TabControl1.SelectedIndex = 0
        ' The path must be UNC with the host written as server.domain. For example,
        ' "\\FS1.CORP\db\a.mdb" gives Server "FS1" and Domen "CORP". This is the reverse of the
        ' domain\server order in the Servers rows. A host without a domain keeps the chosen Domen.
        If FileMDB.Text.Length > 2 AndAlso FileMDB.Text.Substring(1, 1) = "\" Then
            ' Substring(2) drops the leading two characters, so strArr(0) is the host part.
            Dim strArr() As String = Split(FileMDB.Text.Substring(2), "\")
            Dim strDomen() As String = Split(strArr(0), ".")
            Server.Text = strDomen(0)
            If strDomen.Length > 1 Then Domen.Text = strDomen(1)
            TypeFiles(Domen.Text, Server.Text)
        End If
    End Sub

    ''' <summary>
    ''' On entering tab 1, each FolderAccess row becomes a list item whose columns are the
    ''' ";"-separated parts of ParameterValue. The first column is the folder. The first item is
    ''' selected and loaded into the fields.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 1 Then
            Dim ds As New DataSetArcTableAdapters.Program_ParametersTableAdapter
            tblParams = ds.GetData("FolderAccess")
            Result1.Items.Clear()
            For Each MyRow As DataSetArc.Program_ParametersRow In tblParams
                If MyRow.Parameter = "FolderAccess" Then Result1.Items.Add(New ListViewItem(Split(MyRow.ParameterValue, ";"), 1))
            Next
            If Result1.Items.Count > 0 Then
                Result1.Items(0).Selected = True
                SettingTab(Result1.SelectedItems(0).Text)
            End If

            ds.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Clicking a folder row loads its files and defaults.
    ''' </summary>
    Private Sub Result1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Result1.Click
        FolderMDB.Text = Result1.SelectedItems(0).Text
        SettingTab(Result1.SelectedItems(0).Text)
    End Sub

    ''' <summary>
    ''' Restores the login name and the password saved by the last SettingTab match.
    ''' </summary>
    Private Sub User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles User.Click
        UserName.Text = Environment.UserName
        PasswordMDW.Text = Password
    End Sub

    ''' <summary>
    ''' Needs at least one checked row. For each checked row it runs openfiles.exe and collects its
    ''' output. In the file view it disconnects the path in column 0 for any user (/o *). In the
    ''' session view it disconnects the account in column 1 (/a). Double quotes are removed from
    ''' values so they cannot break the quoted arguments.
    ''' </summary>
    Private Sub ButDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDelete.Click
        Dim isChecked As Boolean = False
        For Each item As ListViewItem In Result.Items
            If item.Checked Then isChecked = True
        Next

        If isChecked Then
            If MsgBox("Сейчас произойдет отключение выбранных пользователей от общих файлов!", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Администратор") = MsgBoxResult.Ok Then
                ' Every checked item overwrites this before it is used.
                Dim strArg As String = "/?"
                Dim strMsg As String = ""
                For Each item As ListViewItem In Result.Items
                    If item.Checked Then
                        If IsViewFiles Then
                            strArg = String.Format("/disconnect /o * /s ""{0}"" /op ""{1}""", Replace(Server.Text, """", ""), Replace(item.SubItems(0).Text, """", ""))
                        Else
                            strArg = String.Format("/disconnect /s ""{0}"" /a ""{1}""", Replace(Server.Text, """", ""), Replace(item.SubItems(1).Text, """", ""))
                        End If
                        Dim pr As New Process
                        Dim prStart As New ProcessStartInfo
                        prStart.FileName = "openfiles.exe"
                        prStart.Arguments = strArg
                        prStart.UseShellExecute = False
                        prStart.RedirectStandardError = True
                        prStart.RedirectStandardOutput = True
                        prStart.WindowStyle = ProcessWindowStyle.Hidden
                        ' Code page 866 is used to decode the console tool's text.
                        prStart.StandardErrorEncoding = System.Text.Encoding.GetEncoding(866)
                        prStart.StandardOutputEncoding = System.Text.Encoding.GetEncoding(866)
                        pr.StartInfo = prStart
                        pr.Start()
                        ' Both streams are read to the end before WaitForExit, so all output is
                        ' captured.
                        Dim errortxt As String = pr.StandardError.ReadToEnd()
                        Dim outputtxt As String = pr.StandardOutput.ReadToEnd()
                        pr.WaitForExit()
                        strMsg &= outputtxt & " " & errortxt & vbNewLine
                    End If
                Next

                ' Redraws the same view so disconnected entries disappear before the report is
                ' shown.
                If IsViewFiles Then
                    TypeFiles(Domen.Text, Server.Text)
                Else
                    TypeSessions(Domen.Text, Server.Text)
                End If

                MsgBox(strMsg, MsgBoxStyle.Information, "Администратор")
            End If
        Else
            MsgBox("Выберите нужные записи в таблице!", MsgBoxStyle.Exclamation, "Администратор")
        End If
    End Sub

    Private Sub ButBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButBackup.Click
        ' Hands off to the main form's StartBackup with True.
        My.Forms.MainForm.StartBackup(True)
    End Sub

    ''' <summary>
    ''' Refills Server with only the servers of the current Domen, taking the first one. The text is
    ''' cleared first, so Server stays empty when no row matches.
    ''' </summary>
    Private Sub Server_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Server.GotFocus
        Server.Items.Clear()
        Server.Text = ""
        Dim strDomen() As String
        For Each SerRow As DataSetArc.Program_ParametersRow In tblServers
            strDomen = Split(SerRow.ParameterValue, "\")
            If Domen.Text = strDomen(0) Then
                Server.Items.Add(strDomen(1))
            End If
        Next
        If Server.Items.Count <> 0 Then Server.Text = Server.Items(0)
    End Sub

    ''' <summary>
    ''' A server change refreshes whichever list is currently showing.
    ''' </summary>
    Private Sub Server_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Server.SelectedIndexChanged
        If IsViewFiles Then
            TypeFiles(Domen.Text, Server.Text)
        Else
            TypeSessions(Domen.Text, Server.Text)
        End If
    End Sub

    Private Sub Domen_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Domen.SelectedIndexChanged
        ' A domain change refilters the server list by calling the focus handler directly.
        Server_GotFocus(Nothing, Nothing)
    End Sub

End Class
