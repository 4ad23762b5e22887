' Archives each configured group of source files into a password-protected zip named after the
' first file's last write time, and prunes older archives day by day. Run reads the settings and
' calls TypeArcFiles, which loads AllFiles and lists one row per entry in Result. It then calls
' ArcClearFiles and starts BackgroundWorker1. DoWork walks AllFiles in the same order, so FileID
' doubles as the list row index that ProgressChanged updates. The fields FileZip, FolderZip, fi
' and MaxReadBytes carry the current entry between the worker, the progress handler and the log
' writers, and RunWorkerCompleted logs the outcome and closes the form.
Imports System.IO
Imports System.ComponentModel

Public Class AsyncFileBackup

    ''' <summary>
    ''' Filled by TypeArcFiles, which must run before ArcClearFiles and the worker because both
    ''' iterate these rows. Its row order defines the Result row indexes.
    ''' </summary>
    Private AllFiles As New DataSetArc.Program_ArcFilesDataTable
    ''' <summary>
    ''' Full path of the archive for the current entry. Log lines and the completion handler report
    ''' it, and the catch branch in RunWorkerCompleted deletes it.
    ''' </summary>
    Private FileZip As String
    ''' <summary>
    ''' Folder where ArcWriteLog writes backup_log.txt. DoWork and every ArcDeleteFile call reset
    ''' it, so a log line goes next to the archive last touched.
    ''' </summary>
    Private FolderZip As String
    Private fi As FileInfo
    ''' <summary>
    ''' Bytes of the current source file read so far. It restarts at 0 for each source file and
    ''' feeds both the percent and the caption.
    ''' </summary>
    Private MaxReadBytes As Long = 0
    ''' <summary>
    ''' Incremented for every row, including rows that VerifyRole rejects, so it stays equal to the
    ''' Result row index of the entry.
    ''' </summary>
    Private FileID As Integer = 0
    Private SubStatus As String = ""
    Private Backup_AESKeySize As Integer = 0
    Private Backup_Password As String = ""
    Private Backup_Folder As String = ""
    ''' <summary>
    ''' Run overwrites these defaults from config. On a given day, an archive is deleted only once
    ''' that day has at least Backup_MinCountFiles archives.
    ''' </summary>
    Private Backup_MaxDays As Long = 10
    Private Backup_MinFiles1 As Long = 5
    Private Backup_MinFiles2 As Long = 2

    Private Backup_MinCountFiles As Long = 3
    Dim NavForm As System.Windows.Forms.Form

    'Запрет на закрытие формы
    Private Const CP_NOCLOSE_BUTTON As Integer = &H200
    ''' <summary>
    ''' Adding CP_NOCLOSE_BUTTON to the class style disables the window's close button. The form is
    ''' then closed by RunWorkerCompleted through Me.Close.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            myCp.ClassStyle = myCp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return myCp
        End Get
    End Property


    'Не показываем, а переводим в трей
    Private Sub ButHide_Click(sender As System.Object, e As System.EventArgs) Handles ButHide.Click
        Try
            Me.Hide()
            NotifyIcon1.Visible = True
            NotifyIcon1.Text = "Идет архивация ..."
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub


    'Проверям заблокирован ли файл
    Private Shared Function IsFileLocked(ByVal exception As Exception) As Boolean
        ' The low 16 bits of the HRESULT hold the Win32 error code. For example, 0x80070020 gives
        ' 0x20 = 32, a sharing violation, and 33 is a lock violation.
        Dim errorCode As Integer = Runtime.InteropServices.Marshal.GetHRForException(exception) And ((1 << 16) - 1)
        Return errorCode = 32 OrElse errorCode = 33
    End Function


    'Очистка старых файлов
    Public Sub ArcClearFiles()
        Try
            ' For each archive folder, this removes leftover temporary files and then thins out
            ' dated archives. It must run after TypeArcFiles has filled AllFiles.
            Dim DateArc As Date : DateArc = Now()
            Dim ArcCount As Long
            For Each Row As DataSetArc.Program_ArcFilesRow In AllFiles
                'Проверяем наличие каталога, создаём его
                If Not System.IO.Directory.Exists(Row.FolderArc) Then
                    System.IO.Directory.CreateDirectory(Row.FolderArc)
                Else
                    'Удаляем все временные файлы
                    Dim fTEMP() As String = System.IO.Directory.GetFiles(Row.FolderArc, "*.tmp", SearchOption.TopDirectoryOnly)
                    For Each U As String In fTEMP
                        Try
                            If System.IO.File.Exists(U) Then System.IO.File.Delete(U)
                        Catch ex As Exception
                            ' A .tmp that is still open elsewhere is skipped without logging. Any
                            ' other failure is written to the error log, and the loop continues
                            ' either way.
                            If TypeOf ex Is IOException AndAlso IsFileLocked(ex) Then
                            Else
                                ArcWriteError(ex.Message)
                            End If
                        End Try
                    Next
                    'Удаляем файлы старше Backup_MaxDays
                    For X As Long = Backup_MaxDays + 10 To 0 Step -1
                        ' X counts days back from today. With Backup_MaxDays = 10 it scans from 20
                        ' days ago down to today, so days just past the limit are still found.
                        DateArc = DateAdd(DateInterval.Day, -X, Now())
                        'Находим все файлы с одинаковой датой
                        Dim Mask As String = Format(DateArc, "yyyy-MM-dd") & " ??_??.zip"
                        Dim F() As String = System.IO.Directory.GetFiles(Row.FolderArc, Mask, SearchOption.TopDirectoryOnly)
                        ' A day holding fewer archives than Backup_MinCountFiles is left
                        ' untouched, even when it is older than Backup_MaxDays.
                        If F.Count >= Backup_MinCountFiles Then
                            ' All names share the date prefix, so sorting orders them by HH_mm,
                            ' oldest first.
                            Array.Sort(F)
                            'Определяем количество неудаляемых
                            If X = 0 Then
                                ' Today keeps Backup_MinFiles1 archives, a day at or beyond
                                ' Backup_MaxDays keeps none, and every day in between keeps
                                ' Backup_MinFiles2.
                                ArcCount = Backup_MinFiles1
                            ElseIf X >= Backup_MaxDays Then
                                ArcCount = 0
                            Else
                                ArcCount = Backup_MinFiles2
                            End If
                            ' This deletes the oldest Count minus ArcCount archives. For example,
                            ' 5 archives with ArcCount 2 gives J = 0 to 2, which deletes three and
                            ' keeps the two newest. When ArcCount is at least Count, the loop does
                            ' not run.
                            For J = 0 To F.Count - ArcCount - 1
                                ArcDeleteFile(F(J))
                            Next
                        End If
                    Next
                End If
            Next


        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub


    'Удаляем файл 
    Public Sub ArcDeleteFile(ByVal FullName As String)
        Try
            ' The file is deleted outright without the recycle bin. OnlyErrorDialogs lets the
            ' system show a dialog only if the delete fails.
            FileIO.FileSystem.DeleteFile(FullName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            ' Points the log at the deleted file's folder before writing the Deleted line.
            FolderZip = System.IO.Path.GetDirectoryName(FullName)
            ArcWriteLog("Deleted", FullName)
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub


    'Перед началом архивациии
    Public Sub TypeArcFiles()
        Try
            'Сначала находим все файлы, для архивации
            Dim tbArcFiles As New DataSetArcTableAdapters.Program_ArcFilesTableAdapter
            ' These rows drive the list below, the pruning and the worker loop.
            tbArcFiles.Fill(AllFiles)
            tbArcFiles.Dispose()
            'Показываем файлы, которые будут запаковываться
            Result.Items.Clear()
            Dim SubItems(3) As String, FilesSelect() As String
            For Each RowFiles As DataSetArc.Program_ArcFilesRow In AllFiles
                ' FileName holds ";"-separated source paths. The first one names the list row here
                ' and the archive in DoWork.
                FilesSelect = Split(RowFiles.FileName.ToString, ";")
                fi = New FileInfo(FilesSelect(0))
                SubItems(0) = Path.GetFileName(FilesSelect(0))
                SubItems(1) = fi.LastWriteTime
                ' The size is shown in kilobytes and may be fractional. For example, 1536 bytes
                ' shows as 1.5.
                SubItems(2) = fi.Length / 1024
                SubItems(3) = "Ожидание ..."
                ' One list row is added per AllFiles row, in the same order, which keeps the
                ' FileID reported by DoWork a valid index.
                Result.Items.Add(New ListViewItem(SubItems, 0, Result.ForeColor, Color.White, Result.Font))
            Next

        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub


    'Запуск процесса архивации
    Public Sub Run(Optional ByVal IsVisible As Boolean = False)
        Try
            Backup_Folder = galdelix.Win.Config.Parameter("App.Backup.Folder")
            Backup_MaxDays = galdelix.Win.Config.Parameter("App.Backup.MaxDays")
            ' Mid is 1-based, so the zip password is the configured value without its first three
            ' characters.
            Backup_Password = Mid(galdelix.Win.Config.Parameter("App.Backup.Password"), 4)
            Backup_AESKeySize = galdelix.Win.Config.Parameter("App.Backup.AESKeySize")
            Backup_MinFiles1 = galdelix.Win.Config.Parameter("App.Backup.MinFiles1")
            Backup_MinFiles2 = galdelix.Win.Config.Parameter("App.Backup.MinFiles2")
            ' Stops before anything is loaded or deleted when the settings are out of range. For
            ' example, MaxDays 3 against Backup_MinCountFiles 3 stops here, as does a zero keep
            ' count.
            If Backup_MaxDays <= Backup_MinCountFiles Or Backup_MinFiles1 < 1 Or Backup_MinFiles2 < 1 Then
                Exit Sub
            End If
            ' The order matters: TypeArcFiles fills AllFiles, which both ArcClearFiles and the
            ' worker rely on.
            TypeArcFiles()
            ArcClearFiles()
            ProgressBar1.Value = 0
            If IsVisible = True Then
                NotifyIcon1.Visible = False
                Me.Show()
            Else
                NotifyIcon1.Visible = True
                Me.Hide()
            End If
            ' DoWork reads only the first element of this array. The shown handlers never use the
            ' second.
            BackgroundWorker1.RunWorkerAsync(New Object() {IsVisible, "Run ..."})
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub


    'Находим подходящее название для временного файла
    Private Function GetRandomFile() As String
        ' Drops the random name's extension and appends the user name and ".tmp". That extension
        ' is what ArcClearFiles removes on a later run.
        GetRandomFile = System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetRandomFileName()) & "_" & System.Environment.UserName.ToString & ".tmp"
        ' очищаем строку от символов, которые не могут использоваться в названиях файлов
        Dim InvalidChars As String = New String(System.IO.Path.GetInvalidFileNameChars())
        For Each ch As Char In InvalidChars
            GetRandomFile = GetRandomFile.Replace(ch.ToString, "")
        Next
        Return GetRandomFile
    End Function

    'Стоп процесса
    Public Sub StopProcess()
        ' This only requests cancellation. The worker notices it after writing its next chunk.
        If BackgroundWorker1.IsBusy = True AndAlso BackgroundWorker1.WorkerSupportsCancellation = True Then BackgroundWorker1.CancelAsync()
    End Sub

    'Запускаем процесс
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' This is the array built in Run; element 0 is the visibility flag.
        Dim info As Object() = e.Argument
        Dim IsVisible As Boolean = info(0)
        Try
            FileID = 0
            'Перебираем файлы для архивации
            For Each RowAll As DataSetArc.Program_ArcFilesRow In AllFiles
                SubStatus = ""
                ' Until this entry names its archive, none is named: a failure now deletes nothing.
                FileZip = ""
                'Проверяем права доступа
                'Может использовать только Администратор
                'Может использовать только group1,group2 пользователей
                'Может использовать только Computer1,Computer2
                If galdelix.Win.Roles.VerifyRole(RowAll.RoleGroups, RowAll.RoleComputers) = True Then
                    ' Rows that fail the role check are skipped entirely, but FileID still
                    ' advances past them.
                    Dim FilesSelect() As String
                    FilesSelect = Split(RowAll.FileName.ToString, ";")
                    FolderZip = RowAll.FolderArc

                    'Проверяем наличие каталога, создаём его
                    If Not System.IO.Directory.Exists(FolderZip) Then
                        System.IO.Directory.CreateDirectory(FolderZip)
                    End If
                    ' The first source file's last write time, to the minute, becomes the archive
                    ' name.
                    fi = New FileInfo(FilesSelect(0))
                    'Выходной файл
                    FileZip = Path.Combine(FolderZip, Format(fi.LastWriteTime, "yyyy-MM-dd HH\_mm")) & ".zip"
                    'проверяем что файл не существует
                    If Not System.IO.File.Exists(FileZip) Then
                        ' The archive is written under a temporary name and renamed only once
                        ' complete, so an unfinished archive never carries a dated name that
                        ' ArcClearFiles would count.
                        Dim tempFile As String = Path.Combine(FolderZip, GetRandomFile)
                        'Дальнейшая обработка файлов
                        ' Using closes the temporary file also when a source file cannot be read.
                        Using fsOutput As FileStream = System.IO.File.Create(tempFile)
                            Dim s As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(fsOutput)
                            s.SetLevel(3) ' 0-9, 9 being the highest level of compression
                            s.Password = Backup_Password   'Устанавливаем пароль
                            'Need to call putnextentry for each file we compress
                            For i As Integer = 0 To FilesSelect.Length - 1
                                'Перебираем все файлы выделенные для архивации
                                fi = New FileInfo(FilesSelect(i))
                                ' add the file to the Zip file
                                Dim entry As String, newObj As ICSharpCode.SharpZipLib.Zip.ZipEntry
                                entry = Path.GetFileName(FilesSelect(i))
                                entry = ICSharpCode.SharpZipLib.Zip.ZipEntry.CleanName(entry)
                                newObj = New ICSharpCode.SharpZipLib.Zip.ZipEntry(entry)
                                newObj.DateTime = fi.LastWriteTime
                                ' The entry size is taken from FileInfo before any bytes are
                                ' written.
                                newObj.Size = fi.Length
                                s.PutNextEntry(newObj)
                                Dim readBuffer As Byte()
                                readBuffer = New Byte(4095) {}   ' Приходится прочитать файл в buffer, чтобы в цикле прочитать его частями
                                Dim percentComplete As Integer, bytesRead As Integer
                                MaxReadBytes = 0
                                ' FileShare.ReadWrite allows reading source files that another
                                ' process still has open for writing.
                                Using fsInput = System.IO.File.Open(FilesSelect(i), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                                    Do
                                        'Сохраняем частями и показываем процесс задания
                                        bytesRead = fsInput.Read(readBuffer, 0, readBuffer.Length)
                                        MaxReadBytes = MaxReadBytes + bytesRead
                                        ' Percent is per source file and restarts for each one, e.g.
                                        ' 8192 of 16384 bytes gives 50; an empty file counts as done.
                                        percentComplete = If(fi.Length > 0, CInt(MaxReadBytes * 100L / fi.Length), 100) 'Процент выполнения
                                        BackgroundWorker1.ReportProgress(percentComplete)
                                        s.Write(readBuffer, 0, bytesRead)
                                        ' Exit Do leaves only this file's read loop. SubStatus
                                        ' stays "Stop Process", which later sends the temporary
                                        ' file to ArcDeleteFile.
                                        If BackgroundWorker1.CancellationPending Then
                                            newObj.Size = MaxReadBytes
                                            SubStatus = "Stop Process"
                                            BackgroundWorker1.ReportProgress(100, New Object() {FileID, SubStatus})
                                            ArcWriteLog("Stop Process", FileZip)
                                            Exit Do
                                        End If
                                    Loop While bytesRead > 0
                                    fsInput.Close()
                                    fsInput.Dispose()
                                End Using

                            Next
                            ' Closing the zip stream finishes the archive and closes fsOutput, and
                            ' this must happen before the file is renamed below.
                            s.CloseEntry()
                            s.Close()
                            fsOutput.Close()
                        End Using

                        ' On a stop, or if the target appeared meanwhile, the temporary file is
                        ' deleted and e.Cancel is set. Exit Try then skips the remaining rows, so
                        ' RunWorkerCompleted sees Cancelled.
                        If Not System.IO.File.Exists(FileZip) And SubStatus <> "Stop Process" Then
                            ' RenameFile takes only the new file name and keeps the file in
                            ' FolderZip.
                            My.Computer.FileSystem.RenameFile(tempFile, Path.GetFileName(FileZip))
                        Else
                            ArcDeleteFile(tempFile)
                            e.Cancel = True
                            Exit Try
                        End If

                        'всё сохранилось
                        SubStatus = "OK"
                        ' Reporting 100 with the row and SubStatus is what makes ProgressChanged
                        ' write it into the entry's row.
                        BackgroundWorker1.ReportProgress(100, New Object() {FileID, SubStatus})
                        ArcWriteLog("OK", FileZip)

                    Else
                        ' An archive with the same minute stamp already exists, so the entry is
                        ' not rebuilt and is only marked.
                        SubStatus = "Отмена"
                        BackgroundWorker1.ReportProgress(100, New Object() {FileID, SubStatus})
                        ArcWriteLog("Сanceled", FileZip)
                    End If
                End If
                FileID = FileID + 1

            Next
            ' RunWorkerCompleted treats only this exact value as success.
            e.Result = "OK"

        Catch ex As Exception
            ArcWriteError(ex.Message)
            ' The catch does not set e.Cancel. RunWorkerCompleted therefore sees the message in
            ' Result, takes its Exception branch and deletes FileZip.
            If BackgroundWorker1.IsBusy = True AndAlso BackgroundWorker1.WorkerSupportsCancellation = True Then BackgroundWorker1.CancelAsync()
            e.Result = ex.Message
        End Try
        ' This runs after the Try on every path, including Exit Try.
        NotifyIcon1.Visible = False
    End Sub

    'Отображаем процесс архивации
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Try
            'Показываем процент выполнения
            If ProgressBar1.Value <> e.ProgressPercentage Then
                ProgressBar1.Value = e.ProgressPercentage
                lblCaption.Text = String.Format("Файл {0}, прочитано килобайт {1} из {2}", fi.Name, MaxReadBytes / 1024, fi.Length / 1024)
                Me.Text = String.Format("Архивация {0}", Path.GetFileName(FileZip))
            End If
            ' The row and status come with the report: by the time it is shown, the worker may be on
            ' the next entry.
            If e.ProgressPercentage = 100 AndAlso e.UserState IsNot Nothing Then
                ' UserState(0) is the FileID, which is the Result row index, and UserState(1) is
                ' the status text.
                Result.Items(e.UserState(0)).SubItems(3).Text = e.UserState(1)
                If e.UserState(1) = "OK" Then
                    Result.Items(e.UserState(0)).ForeColor = Color.Green
                End If
            End If
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub


    'Закрываем процесс архивации
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            ' Cancelled comes from DoWork setting e.Cancel, either on a stop or when the target
            ' already existed.
            If e.Cancelled Then
                ArcWriteLog("Cancelled", FileZip)
            ElseIf (e.Error IsNot Nothing) Then
                ArcWriteLog("Error", FileZip)
            ElseIf e.Result <> "OK" Then
                ArcWriteLog("Exception", FileZip)
                ' Deletes the archive named in FileZip. When FileZip is empty, File.Exists returns
                ' False and nothing is deleted.
                If System.IO.File.Exists(FileZip) Then System.IO.File.Delete(FileZip)
            Else
                ArcWriteLog("OK", FileZip)
            End If
            ' Reset on every outcome; only a failure inside this Try skips it.
            MainForm.IsStartBackup = False
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
        ' Outside the Try, so the form closes even if logging failed.
        Me.Close()
    End Sub

    'Запись в лог
    Private Sub ArcWriteLog(ByVal Status As String, ByVal Zip As String)
        Try
            Dim textFileName As String
            ' The log goes into FolderZip, the folder of the entry or deletion handled last.
            textFileName = System.IO.Path.Combine(FolderZip, "backup_log.txt")
            ' Passing True appends to the log, and creates the file if it is missing.
            Dim sw As New System.IO.StreamWriter(textFileName, True)
            Dim FileLog As String
            FileLog = String.Format("File={0}, Status={1}, Time={2}, User={3}, Computer={4}", System.IO.Path.GetFileName(Zip), Status, Now, System.Environment.UserName.ToString, System.Environment.UserDomainName.ToString() & "\" & System.Environment.MachineName.ToString)
            sw.WriteLine(FileLog)
            sw.Close()
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub

    'Запись в лог ошибок
    Private Sub ArcWriteError(ByVal ErrorText As String)
        Try
            Dim textFileName As String
            ' The error log always goes to the configured backup folder, not to the per-entry
            ' archive folder.
            textFileName = System.IO.Path.Combine(Backup_Folder, "Error_log.txt")
            Dim sw As New System.IO.StreamWriter(textFileName, True)
            Dim FileLog As String
            FileLog = String.Format("Error={0}, Time={1}, User={2}, Computer={3}", ErrorText, Now, System.Environment.UserName.ToString, System.Environment.UserDomainName.ToString() & "\" & System.Environment.MachineName.ToString)
            sw.WriteLine(FileLog)
            ' Any failure while writing the error log is swallowed, since reporting it would call
            ' this method again.
            sw.Close()
        Catch ex As Exception
        End Try
    End Sub


    'только иконка в трее
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ' Restores the form from the tray. The worker keeps running while the form is hidden.
        NotifyIcon1.Visible = False
        Me.Show()
    End Sub


    Private Sub ОткрытьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ОткрытьToolStripMenuItem.Click
        ' Does the same as double-clicking the tray icon.
        NotifyIcon1.Visible = False
        Me.Show()
    End Sub

    Private Sub ПапкаАрхивацииToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ПапкаАрхивацииToolStripMenuItem.Click
        Try
            ' Opens Explorer on the configured backup folder. Each entry's own FolderArc may be a
            ' different folder.
            Process.Start("Explorer.exe", Backup_Folder)
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub

End Class
