' Form that copies the files directly inside one folder (Arc1) into another (Arc2) and lists each
' file with its outcome in the Result list. Files whose last-write time already matches are
' skipped. CopyAllFiles does the work for both the Copy button and StartCopy, filling the shared
' ResultText array and ResultColor before adding each row. ProcessCopy is set when the loop starts
' and cleared by Close, which the loop sees because it calls Application.DoEvents after each file.
' The Status button and the form's first showing fill the list from AsyncFileInfo.Main instead,
' and Delete refreshes it the same way.
Imports System.IO

Public Class CopyFolder

    ''' <summary>
    ''' True from the start of the copy loop until Close clears it; the loop checks it before each
    ''' file and stops once it is False.
    ''' </summary>
    Private ProcessCopy As Boolean = False
    ' Массив текста в ListView
    Private ResultText(3) As String
    ''' <summary>
    ''' Green marks a copied file and dark red a skipped or failed one. The start and end rows use
    ''' black.
    ''' </summary>
    Private ResultColor As Color = Color.Black

    Private Sub ButDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDelete.Click

        ' The progress bar shows only while a copy runs. Its loop lets clicks through, so Delete,
        ' Copy and Status do nothing until it ends.
        If ProgressBar1.Visible Then Exit Sub
        Try

            If MsgBox("Удалить папку архива: " & Arc2.Text, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle), "Администратор") = MsgBoxResult.Ok Then

                AsyncArcDelete.Main(Arc2.Text)
                ' Rebuilds the list so that it shows the folders as they are after the deletion.
                ButStat_Click(Nothing, Nothing)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButFolder1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFolder1.Click

        OpenFolder(Arc1.Text)

    End Sub

    Private Sub ButFolder2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFolder2.Click

        OpenFolder(Arc2.Text)

    End Sub

    Private Sub OpenFolder(ByVal FolderName As String)

        ' A missing folder is created first, so Explorer always has a folder to open.
        If IO.Directory.Exists(FolderName) = False Then IO.Directory.CreateDirectory(FolderName)
        Dim myProcess As New Process
        myProcess.StartInfo.FileName = "Explorer.exe"
        ' The path is quoted so that a folder name with spaces reaches Explorer as one argument.
        myProcess.StartInfo.Arguments = """" & FolderName & """"
        myProcess.Start()

    End Sub


    Private Sub ButClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClose.Click

        ProcessCopy = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows the form, runs one copy without the Copy button's message, then closes the form. It
    ''' returns the number of files copied, which is 0 when the folders are refused.
    ''' </summary>
    Public Function StartCopy() As Long

        Me.Visible = True
        StartCopy = CopyAllFiles()
        Me.Close()

    End Function

    Private Sub ButCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCopy.Click

        If ProgressBar1.Visible Then Exit Sub
        ' CopyAllFiles sets ProcessCopy only once the folders pass its checks, and ButClose clears
        ' it, so a refused or stopped copy is not reported as done.
        ProcessCopy = False
        CopyAllFiles()
        If ProcessCopy Then MsgBox("Данные скопированы!", MsgBoxStyle.Information, "Администратор")

    End Sub

    ' Копирование всех файлов
    Private Function CopyAllFiles() As Long

        Dim DateTime1 As DateTime
        Dim TimeSpan1 As TimeSpan
        Dim CountCopy As Long = 0

        Result.Items.Clear()
        Me.Refresh()

        Dim ArcIst As String
        Dim ArcPol As String

        Dim File1 As String
        Dim File2 As String
        Dim FileName As String

        Dim Cop As Boolean
        Dim FileInfo1 As FileInfo
        Dim FileInfo2 As FileInfo

        Dim FileNames As String()
        Dim LogList As String

        DateTime1 = Now()

        ResultText(0) = "Начало копирования"
        ResultText(1) = CStr(DateTime1)
        ResultText(2) = ""
        ResultText(3) = ""
        ResultColor = Color.Black
        Result.Items.Add(New ListViewItem(ResultText, 1, ResultColor, Color.White, Result.Font))

        ArcIst = Arc1.Text
        ArcPol = Arc2.Text

        ' The two paths are compared only as text, ignoring case.
        If ArcIst.ToLower = ArcPol.ToLower Then

            MsgBox("Папки совпадают. Копирование невозможно!", MsgBoxStyle.Critical, "Администратор")

            Exit Function

        End If

        If IO.Directory.Exists(ArcIst) = False Then

            MsgBox("Архив не существует: " & ArcIst, MsgBoxStyle.Critical, "Администратор")

            Exit Function

        End If

        If IO.Directory.Exists(ArcPol) = False Then IO.Directory.CreateDirectory(ArcPol)

        LogList = "Начало работы: " & Now() & ", скопированы файлы: "

        ' Only files directly in the source folder are taken; subfolders and their files are not
        ' copied.
        FileNames = Directory.GetFiles(ArcIst, "*.*")
        ProgressBar1.Maximum = FileNames.Count
        ProgressBar1.Value = 0

        ProgressBar1.Visible = True
        ProcessCopy = True

        For Each File1 In FileNames

            If ProcessCopy = False Then Exit For

            ProgressBar1.Increment(1)

            Cop = False
            FileInfo1 = New FileInfo(File1)

            FileName = System.IO.Path.GetFileName(File1)
            File2 = Path.Combine(ArcPol, FileName)

            ResultText(0) = FileName
            ResultText(1) = CStr(FileInfo1.LastWriteTime)
            ' The size is rounded to whole kilobytes: 1536 bytes gives 1.5 and shows 2, while 2560
            ' bytes gives 2.5 and shows 2, because CLng rounds halves to even.
            ResultText(2) = CStr(CLng(FileInfo1.Length / 1024))

            If IO.File.Exists(File2) Then

                FileInfo2 = New FileInfo(File2)

                ' A file is copied if its time differs in either direction, whether older or
                ' newer; the size is not compared.
                If FileInfo1.LastWriteTime <> FileInfo2.LastWriteTime Then

                    ResultColor = Color.Green
                    ResultText(3) = "Cкопирован вместо " & FileInfo2.LastWriteTime
                    ' The existing destination file is deleted only once its new copy is complete
                    ' (below), so a failed or cancelled copy leaves it as it was.
                    Cop = True

                Else

                    ResultColor = Color.DarkRed
                    ResultText(3) = "Копирование отменено (равны)"

                End If

            Else
                ResultColor = Color.Green
                ResultText(3) = "Cкопирован (новый)"
                Cop = True

            End If

            If Cop = True Then

                LogList = String.Concat(LogList, ", ", FileName)
                ' The count is raised before the copy and lowered again if it fails, so only
                ' completed copies are counted.
                CountCopy = CountCopy + 1

                ' The file is copied under a .tmp name beside the destination and takes its name
                ' once complete.
                If AsyncFileCopy.Main(File1, File2 & ".tmp") = False Then

                    CountCopy = CountCopy - 1
                    ResultColor = Color.DarkRed
                    ResultText(3) = "Копирование отменено"
                    ' OK stops the whole copy, while Cancel goes on with the next file.
                    If MsgBox("Закончить копирование файлов ?", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Information, MsgBoxStyle)) = MsgBoxResult.Ok Then

                        Exit For

                    End If

                Else

                    ' File.Delete does not throw for a missing file, so a new file takes the same
                    ' delete-then-rename path.
                    IO.File.Delete(File2)
                    IO.File.Move(File2 & ".tmp", File2)

                End If

            End If

            Result.Items.Add(New ListViewItem(ResultText, 1, ResultColor, Color.White, Result.Font))

            ' Lets the form repaint and handle clicks, including Close, between files.
            Application.DoEvents()

        Next

        TimeSpan1 = Now() - DateTime1

        ResultText(0) = "Конец копирования"
        ' For example, 1 day 2 h 3 min 4 s shows as "Итого: 1 дн. 02:03:04"; the day part is left
        ' out when it is zero.
        ResultText(1) = "Итого: " _
                        & IIf(TimeSpan1.Days <> 0, CStr(TimeSpan1.Days) & " дн. ", "") _
                        & Format(TimeSpan1.Hours, "00") & ":" & Format(TimeSpan1.Minutes, "00") & ":" & Format(TimeSpan1.Seconds, "00")
        ResultText(2) = ""
        ResultText(3) = ""
        Result.Items.Add(New ListViewItem(ResultText, 1, Color.Black, Color.White, Result.Font))

        ProgressBar1.Visible = False

        ' The early exits above never reach this line, so they return 0 and leave the progress bar
        ' hidden.
        CopyAllFiles = CountCopy

    End Function

    Private Sub ButStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButStat.Click

        Dim ListView1 As ListView
        Dim Listviewitem1 As ListViewItem

        If ProgressBar1.Visible Then Exit Sub
        ' When the call returns Nothing, the current list is left unchanged.
        ListView1 = AsyncFileInfo.Main(Arc1.Text, Arc2.Text)

        If ListView1 IsNot Nothing Then

            Result.Items.Clear()
            For Each Listviewitem1 In ListView1.Items.Cast(Of ListViewItem).ToArray
                ' A ListViewItem can belong to only one ListView, so each item is moved over (Mono
                ' draws a clone's subitems out of place).
                ListView1.Items.Remove(Listviewitem1)
                Result.Items.Add(Listviewitem1)
            Next

        End If

    End Sub

    Private Sub CopyFolder_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' The form is made visible and painted before the status list is built, so it appears at
        ' once rather than after the scan.
        Me.Visible = True
        Me.Refresh()
        Application.DoEvents()
        ButStat_Click(Nothing, Nothing)

    End Sub

End Class
