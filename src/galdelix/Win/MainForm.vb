' Main application window: it builds the menu on load, activates programs named on the command
' line or picked from the menu, and imports zipped programs from an install folder the first time
' it is shown. It also drives backup, update and admin tools. A single AsyncFileBackup is started
' from the menu or by Timer1 once 300 seconds have passed while AutoBackup is 1, and IsStartBackup
' tells FormClosing whether that backup must be stopped. UpdateDatabase switches Timer1 and the
' status bar progress on and off together. Program rows come from the ProgramFiles table adapter,
' while activation, updates and reloads are handed to Setup.
Imports Microsoft.Win32
Imports System
Imports System.Data
Imports System.IO
Imports System.Security.Permissions

Namespace galdelix.Win
Partial Public Class MainForm

#Region "Properties"
    ''' <summary>
    ''' Reference time for automatic backups; Timer1_Tick measures elapsed seconds from it and
    ''' resets it to Now each time a backup is started.
    ''' </summary>
    Private CurrentTime As DateTime
    ''' <summary>
    ''' Timer1_Tick starts automatic backups only when this equals 1; any other value turns the
    ''' timed backup off.
    ''' </summary>
    Private AutoBackup As Integer = 0
    ''' <summary>
    ''' Set to True once StartBackup has created the backup object, so it also tells FormClosing
    ''' that backup is not Nothing.
    ''' </summary>
    Public IsStartBackup As Boolean = False
    Private backup As AsyncFileBackup
    Dim Skin As String
    ''' <summary>
    ''' Adds the Win32 extended style WS_EX_COMPOSITED (&amp;H2000000) to the window, so Windows
    ''' paints the form and its child controls double-buffered, bottom to top, which reduces flicker
    ''' on redraw.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
#End Region

#Region "Form Actions"
    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            formSplashScreen.PrintStatusInfo("Построение главной формы...")
            ' First day of the previous month; DateSerial rolls month 0 back to December of the
            ' prior year. Because this lies far more than 300 seconds in the past, the first tick
            ' with AutoBackup = 1 starts a backup at once.
            CurrentTime = DateSerial(Year(Now), Month(Now) - 1, 1)
            MenuStrip1.Visible = True
            ' The admin menu is shown only to users for whom Roles.IsAdmin is true.
            AdminToolStripMenuItem.Visible = Roles.IsAdmin

            formSplashScreen.PrintStatusInfo("Запускаем архивацию...")

            formSplashScreen.PrintStatusInfo("Конец загрузки...")
        Catch ex As Exception
            ' Any failure while building the form is reported in a message box and the load
            ' carries on, so the form still opens.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub WriteHTML(ByVal file_html As String)

    End Sub

    ''' <summary>
    ''' Menu handler that puts the status bar into the "start" state of UpdateDatabase.
    ''' </summary>
    Private Sub StartToolStripMenuItem_Click(sender As Object, e As EventArgs)
        UpdateDatabase("start")
    End Sub

    ''' <summary>
    ''' Menu handler that returns the status bar to the "end" state of UpdateDatabase.
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(sender As Object, e As EventArgs)
        UpdateDatabase("end")
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If AutoBackup = 1 Then

            ' Whole seconds between the last backup reference time and now; 300 seconds is five
            ' minutes.
            Dim DiffDate As Long = DateDiff(DateInterval.Second, CurrentTime, Now)

            If DiffDate >= 300 Then
                CurrentTime = Now
                ' The reference time is reset before the call, so the next automatic attempt waits
                ' another 300 seconds. StartBackup ignores the call if a backup already exists.
                StartBackup(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Creates and runs at most one AsyncFileBackup while IsStartBackup stays True; flagVisible is
    ''' passed straight to Run. The menu passes True and the timer passes False.
    ''' </summary>
    Public Sub StartBackup(ByVal flagVisible As Boolean)

        If IsStartBackup = False Then
            IsStartBackup = True

            backup = New AsyncFileBackup()
            backup.Run(flagVisible)
        End If

    End Sub

    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsStartBackup Then
            ' Stops the running backup before the form goes away. DoEvents then lets pending
            ' window messages be handled while closing goes on.
            backup.StopProcess()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Small state machine for the status strip. "start" shows the sync text and today's date,
    ''' enables Timer1 and shows the progress bar. "continue" advances the bar. "end" clears all of
    ''' these. Any other string does nothing.
    ''' </summary>
    Private Sub UpdateDatabase(ByVal status As String)
        Select Case status
            Case "start"
                Me.status.Text = "Идет синхронизация данных"
                dateLabel.Text = Today.ToShortDateString
                Timer1.Enabled = True
                progressBarStrip.Visible = True
            Case "continue"
                ' The bar cycles instead of stopping. For example, with Minimum 0, Maximum 100 and
                ' Step 10, ten calls reach 100, and the eleventh call sets it back to 0.
                If progressBarStrip.Value < progressBarStrip.Maximum Then
                    progressBarStrip.Increment(progressBarStrip.Step)
                Else
                    progressBarStrip.Value = progressBarStrip.Minimum
                End If
                ' Forces the status strip to repaint so the new bar value appears at once.
                StatusStrip1.Invalidate()
            Case "end"
                Me.status.Text = ""
                dateLabel.Text = ""
                Timer1.Enabled = False
                progressBarStrip.Visible = False
        End Select
    End Sub

#End Region

#Region "Menu Bar"


    Private Sub exitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles exitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub MenuExit_Click(sender As System.Object, e As System.EventArgs) Handles MenuExit.Click
        Me.Close()
    End Sub
    Private Sub butExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub help1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Two menu items share this handler and send a fixed test message through web_MessageBox.
    ''' </summary>
    Private Sub JavaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JavaToolStripMenuItem.Click, ToolStripMenuItem9.Click
        web_MessageBox("MessageID", "Проверка сообщения из VB.NET")
    End Sub
    Private Sub web_MessageBox(ByVal MessageID As String, ByVal Message As String)

    End Sub
    ''' <summary>
    ''' Menu dispatcher. "Reload" restarts through Setup. With Parameters "exe", MenuID must be a
    ''' numeric program ID, because CInt throws on any other text. Every other parameter value only
    ''' shows the check message.
    ''' </summary>
    Public Sub vbnet_MenuClick(ByVal MenuID As String, ByVal Parameters As String)
        If MenuID = "Reload" Then
            Setup.Reload()
            Exit Sub
        End If

        If Parameters = "exe" Then
            Dim da As New MyProgramsTableAdapters.ProgramFilesTableAdapter
            Dim data As MyPrograms.ProgramFilesDataTable = da.GetProgramByID(CInt(MenuID))
            If Not data Is Nothing AndAlso data.Rows.Count > 0 Then
                Dim pr As MyPrograms.ProgramFilesRow = CType(data.Rows(0), MyPrograms.ProgramFilesRow)
                ' A leading "~\" in the stored path means the application folder. For example,
                ' "~\tools\a.exe" becomes StartupPath & "\tools\a.exe", and the stored Params are
                ' passed along.
                Setup.ExecuteProgram(Replace(pr.FileApp, "~\", String.Concat(Application.StartupPath, "\")), pr.Params)
            Else
                ' No row for this ID: the administrator sees the ID and parameter that were used.
                MsgBox(String.Format("Запуск VB.NET приложения. Проверьте ID меню: {0} Параметр: {1}", MenuID, Parameters), MsgBoxStyle.Information, "Администратор")
            End If
            da.Dispose()
        Else
            MsgBox(String.Format("Запуск VB.NET приложения. Проверьте ID меню: {0} Параметр: {1}", MenuID, Parameters), MsgBoxStyle.Information, "Администратор")
        End If
    End Sub
    'Обработка кликов по меню
    Private Sub VbNetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VbNetToolStripMenuItem.Click, ToolStripMenuItem10.Click

    End Sub
    'Обработка загрузки страниц
    Private Sub WebBrowser1_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub
    'обновляем приложение
    Private Sub ОбновитьВерсиюToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОбновитьВерсиюToolStripMenuItem.Click, ToolStripMenuItem8.Click
        ' The ID of the program that represents this application comes from the config. After the
        ' update step the application is always reloaded.
        Dim ProgramId As Integer = CInt(Config.GetValue("App.Update.ProgramID", GetType(Integer), False))
        Setup.IsUpdateApplication(ProgramId)
        'При обновлении приложения - перезагружаем его.
        Setup.Reload()
    End Sub
    'перейти к дистрибутивам
    Private Sub DistribToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Placeholder message; no distribution interface is opened.
        MsgBox("Интерфейс находится в разработке ...")
    End Sub
    'добавляем к компьютеру приложение при его запуске
    Private Sub MainForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Shown comes once in .NET; Mono raises it again when the hidden form is shown after /r.
        Static WasShown As Boolean
        ' The static flag survives between calls, so the command-line run and the folder scan
        ' below happen once per form instance.
        If WasShown Then Exit Sub
        WasShown = True
        ' Element 0 is the exe path, so a length of at least 3 means a switch and a program ID
        ' follow it.
        Dim argument() As String = System.Environment.GetCommandLineArgs()
        Dim ProgramID As String = ""
        '//Исполняем программу из коммандной строки
        'vkmain.exe /r 3
        If argument.Length >= 3 Then
            'Если в строке коммандная строка
            If argument(1).ToLower = "/r" Or argument(1).ToLower = "/run" Then
                ' The form is hidden while the program named on the command line is activated. It
                ' closes if activation succeeds and shows itself again if it fails.
                Me.Visible = False
                ProgramID = argument(2)

                'если запускаем программу
                Dim success As Boolean = Setup.ProgActivate(Nothing, ProgramID, True)
                If success Then
                    Me.Close()
                Else
                    Me.Visible = True
                End If
            End If
            ' "/r2" activates the program too, but keeps the form visible and open, and the result
            ' is not used.
            If argument(1).ToLower = "/r2" Then
                ProgramID = argument(2)

                'если запускаем программу
                Dim success As Boolean = Setup.ProgActivate(Nothing, ProgramID, True)
            End If

        End If

        ' сканируем папку и подгружаем файлы приложений в каталог
        Dim arrFiles = IO.Directory.GetFiles(Setup.GetPathApplication("install"), "*.zip", SearchOption.TopDirectoryOnly)

        Dim arr_name() As String
        Dim newFile As String
        Dim ErrorFile As String
        Dim OKFile As String
        ' Each zip file at the top level of the install folder is treated as a program package;
        ' subfolders such as OK and Error are not scanned.
        For Each nameFile In arrFiles

            ' The file may have been moved or deleted after the folder listing was taken, so it is
            ' checked again.
            If Not IO.File.Exists(nameFile) Then
                Continue For
            End If
            Try
                Dim newName As String = Replace(System.IO.Path.GetFileNameWithoutExtension(nameFile), " ", "_")
                ' The name, its spaces read as "_", is split on "_" and the first part must be
                ' numeric, e.g. "15_Editor.zip" or "15 Editor.zip" gives ID 15. A name without "_"
                ' yields one element, so arr_name(0) always exists. Files with a non-numeric prefix
                ' stay in the install folder.
                arr_name = Split(newName, "_")
                Dim FileTextOK As String
                Dim FileTextError As String
                ' Target paths for handled packages. Failures go to the Error subfolder with a
                ' Прочти.txt log, and successes go to the OK subfolder. File.Move needs these
                ' folders to exist; otherwise the exception lands in the Catch below and the zip
                ' stays where it is.
                ErrorFile = System.IO.Path.GetDirectoryName(nameFile) & "\Error\" & System.IO.Path.GetFileName(nameFile)  'сохраняем файлы в папку
                FileTextError = System.IO.Path.GetDirectoryName(nameFile) & "\Error\Прочти.txt"
                OKFile = System.IO.Path.GetDirectoryName(nameFile) & "\OK\" & System.IO.Path.GetFileName(nameFile)  'сохраняем файлы в папку
                FileTextOK = System.IO.Path.GetDirectoryName(nameFile) & "\OK\Прочти.txt"

                If IsNumeric(arr_name(0)) Then
                    ProgramID = arr_name(0)
                    'Обновляем программу
                    If CInt(ProgramID) <> 2 Then

                        Dim dra As New MyProgramsTableAdapters.ProgramFilesTableAdapter
                        Dim dt As New MyPrograms.ProgramFilesDataTable
                        ' The row is looked up by the ID taken from the file name. If no row
                        ' matches, the zip is left in place for a later scan.
                        dt = dra.GetProgramByAddID(CInt(ProgramID))
                        If dt.Rows.Count <> 0 Then
                            Dim pr As MyPrograms.ProgramFilesRow = CType(dt.Rows(0), MyPrograms.ProgramFilesRow)
                            'Active
                            With Me.CatalogMenu2.ProgramList1
                                ' Activation without showing the form; the result decides whether
                                ' the package counts as installed (OK) or failed (Error).
                                Dim s_active As Boolean = Setup.ProgActivate(pr, , False)
                                'Добавим добавление в избранное
                                If s_active = True Then
                                    .Program_AddFavorit(pr)
                                    ' File.Move fails when the target exists, so an older copy
                                    ' with the same name is deleted first.
                                    If System.IO.File.Exists(OKFile) Then
                                        System.IO.File.Delete(OKFile)
                                    End If
                                    System.IO.File.Move(nameFile, OKFile)
                                    ' The program list is rebuilt for the installed program's
                                    ' parent group, and then the first item is selected and
                                    ' captioned with the new program.
                                    Programs.CreateListProgram(.ListViewMenu, .ImageList1, pr.ParentID, True)
                                    .ListViewMenu.Items(0).Selected = True ' выбираем приложение
                                    .SetProgramCaption(pr)
                                    'Запишем в базу данных, что приложение участвовало в установке
                                    dra.UpdateIsOn(True, CInt(ProgramID))
                                Else
                                    ' Same overwrite rule for the Error folder; then a line with
                                    ' the time and source path is appended to the error log, which
                                    ' File.AppendText creates if it is missing.
                                    If System.IO.File.Exists(ErrorFile) Then
                                        System.IO.File.Delete(ErrorFile)
                                    End If
                                    System.IO.File.Move(nameFile, ErrorFile)
                                    Dim fs As StreamWriter
                                    fs = File.AppendText(FileTextError)
                                    fs.WriteLine("Error. Date: " & Now & ". File: " & nameFile)
                                    fs.Flush()
                                    fs.Close()
                                End If

                            End With
                        End If
                        dra.Dispose()
                    End If
                End If
            Catch ex As Exception
                ' An error with one package is shown with its full stack trace, and the loop goes
                ' on with the next file.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "MainForm.MainForm_Shown")
            End Try
        Next

        ' Maximizing is done last, so it also applies when a failed command-line activation made
        ' the form visible again.
        Me.WindowState = FormWindowState.Maximized
    End Sub
    'Смена пользователя - окно с установками
    Private Sub users_events_Click(sender As System.Object, e As System.EventArgs) Handles users_events.Click
        ' Shows the settings form for changing the user.
        SettingForm.Visible = True
    End Sub


#End Region

#Region "файл Config с установками"


    Private Sub ArcCopies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles КопированиеАрхивовToolStripMenuItem.Click
        'покажем форму с процессом
        Dim frm As New CopyArcs
        ' Opens the archive copy form without blocking, so several can be open at once.
        frm.Show()
    End Sub

    Private Sub НачатьАрхивациюToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НачатьАрхивациюToolStripMenuItem.Click
        ' Manual backup: the backup runs visibly, and StartBackup ignores the request if a backup
        ' was already started.
        StartBackup(True)
    End Sub

    Private Sub ПапкаАрхивацииToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПапкаАрхивацииToolStripMenuItem.Click
        Try
            ' Opens the backup folder named in the config in Explorer; a missing key or a failed
            ' launch is reported in a message box.
            Dim NewFilesDir As String = Config.GetValue("App.Backup.Folder", GetType(String), False)
            System.Diagnostics.Process.Start("Explorer.exe", NewFilesDir)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub MenuGetOpenFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuGetOpenFiles.Click
        Dim cshare As New ShareFiles
        cshare.Show()
    End Sub

    Private Sub MenuFileSetting_Click(sender As System.Object, e As System.EventArgs) Handles MenuFileSetting.Click
        '//изменяем файл настроек
        Dim oDBConnection As New Data.Common.DbConnectionStringBuilder()
        oDBConnection.ConnectionString = My.Settings.ConnectionString
        Dim filePath As String = CType(oDBConnection.Item("Data Source"), String)
        filePath = filePath.Replace("|DataDirectory|", My.Application.Info.DirectoryPath)
        ' Chr(34) wraps the path in quotes so a path with spaces reaches Access as one argument.
        System.Diagnostics.Process.Start("msaccess.exe", Chr(34) & filePath & Chr(34))
    End Sub

    Private Sub MenuMainFolder_Click(sender As System.Object, e As System.EventArgs) Handles MenuMainFolder.Click
        '//Откроем папку приложения
        Try
            Process.Start("explorer.exe", My.Application.Info.DirectoryPath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Администратор")
        End Try
    End Sub

    Private Sub MenuFolderZIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFolderZIP.Click
        Dim NewFilesDir As String = "\\company\Database$\DISTRIB\Applications"
        ' Explorer is opened only if the distribution folder can be reached from this computer;
        ' otherwise a warning is shown.
        If IO.Directory.Exists(NewFilesDir) Then
            Process.Start("explorer.exe", NewFilesDir)
        Else
            MsgBox("Нет дистрибутивов на этом компьютере!", MsgBoxStyle.Exclamation, "Администратор")
        End If

    End Sub

    Private Sub Update_Exists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_Exists.Click
        Dim ProgramId As Integer = CInt(Config.GetValue("App.Update.ProgramID", GetType(Integer), False))
        ' If an update exists, it is installed after confirmation. If not, the user may force one:
        ' Setup.DeleteZIP runs first, then the same update and reload steps. Cancel in either
        ' dialog changes nothing.
        If Setup.IsUpdateExists(ProgramId) Then
            If MsgBox("Есть обновление программы. Обновить приложение", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Администратор") = MsgBoxResult.Ok Then
                Setup.IsUpdateApplication(ProgramId)
                Setup.Reload()
            End If
        Else
            If MsgBox("Обновление не требуется!" & vbNewLine & "Обновить принудительно?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Администратор") = MsgBoxResult.Ok Then
                Setup.DeleteZIP(ProgramId)
                Setup.IsUpdateApplication(ProgramId)
                Setup.Reload()
            End If
        End If
    End Sub

    Private Sub Update_Install_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_Install.Click
        Try
            ' The install target is the running application's own folder, with a trailing "\" that
            ' the WinRAR command below relies on.
            Dim path As String = My.Application.Info.DirectoryPath & "\"
            If MsgBox("При нажатии OK программа будет установлена в" & vbNewLine & "папку: " & path, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Администратор") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            Dim fileDestination As String = "\\Database$\DISTRIB\Applications\0001_navigator.exe"
            ' The install stops with a warning before anything is closed if the network package
            ' cannot be found.
            If Not File.Exists(fileDestination) Then
                MsgBox("Дистрибутив в сети не существует", MsgBoxStyle.Exclamation, "Администратор")
                Exit Sub
            End If

            If Not System.IO.Directory.Exists(path) Then
                System.IO.Directory.CreateDirectory(path)
            End If

            ' Application.Exit only asks the message loops to close and then returns, so the
            ' extraction and restart below still run in this handler.
            Application.Exit()

            ' WinRAR switches: X extracts with folder paths, -y answers yes to overwrite prompts,
            ' -inull suppresses messages. WaitForExit keeps the new exe from starting before
            ' extraction ends. The folder's closing "\" is doubled so that it does not escape the quote.
            Dim myprocess As Process = System.Diagnostics.Process.Start("winrar.exe", String.Format("X -y -inull ""{0}"" *.* ""{1}\""", fileDestination, path))
            myprocess.WaitForExit()

            ' The exe to restart is chosen by Setup.GetLastFile in the folder of Setup.File_Exe.
            ' My.Application.CommandLineArgs excludes the exe path, so only the original switches
            ' are passed on, those with spaces quoted.
            Dim fileExe As String = System.IO.Path.GetDirectoryName(Setup.File_Exe) & "\" & Setup.GetLastFile("", "ByName", "*.exe")
            Dim strArgs As String = Setup.QuotedCommandLine()
            System.Diagnostics.Process.Start(fileExe, strArgs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Администратор")
        End Try
    End Sub

    Private Sub Update_Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_Reload.Click
        ' As with the install, Exit returns at once, and a new instance of the latest exe is
        ' started with the current command-line switches.
        Application.Exit()
        Dim fileExe As String = System.IO.Path.GetDirectoryName(Setup.File_Exe) & "\" & Setup.GetLastFile("", "ByName", "*.exe")
        Dim strArgs As String = Setup.QuotedCommandLine()
        System.Diagnostics.Process.Start(fileExe, strArgs)
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' Shows the splash screen again with a hint that a mouse click closes it.
        formSplashScreen.Show()
        formSplashScreen.PrintStatusInfo("Для закрытия окна нажмите на него мышкой")
    End Sub

    Private Sub SettingAccess_Click(sender As Object, e As EventArgs) Handles SettingAccess.Click
        ' Opens the access settings dialog modally.
        RegDLL.ShowDialog()
    End Sub

    Private Sub CreateIcoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateIcoToolStripMenuItem.Click
        ' Opens the shortcut creation dialog modally.
        CreateShortcut.ShowDialog()
    End Sub
#End Region


End Class
End Namespace
