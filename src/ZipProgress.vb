Imports galdelix.Win.Config
Imports System.IO

Public Class ZipProgress
    ''' <summary>
    ''' Returns "" for a missing file or empty archive, otherwise the first entry's name without its
    ''' last character, and also without a five-character prefix when it starts with four digits:
    ''' "1234_Name/" gives "Name".
    ''' </summary>
    Public Shared Function GetRootFolder(zip As String) As String
        Dim result As String = ""

        If Not File.Exists(zip) Then
            Return result
        End If

        ' The code page is a shared library setting, so it also applies to every later zip read in
        ' the process.
        ICSharpCode.SharpZipLib.Zip.ZipConstants.DefaultCodePage = 866
        Using s As ICSharpCode.SharpZipLib.Zip.ZipInputStream = New ICSharpCode.SharpZipLib.Zip.ZipInputStream(New FileStream(zip, FileMode.Open, FileAccess.Read))

            Dim theEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry = s.GetNextEntry()
            If Not (theEntry Is Nothing) Then
                Dim directoryName As String = theEntry.Name
                If directoryName.Length >= 4 AndAlso IsNumeric(directoryName.Substring(0, 4)) Then
                    result = Mid(directoryName, 6, Math.Max(directoryName.Length - 6, 0))
                Else
                    result = directoryName.Substring(0, directoryName.Length - 1)
                End If
            End If
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Returns True only when every entry was processed without an exception and every file was
    ''' replaced, and closes the form whenever the archive exists.
    ''' </summary>
    Public Function ExtractArchive(zip As String, outPath As String) As Boolean
        Dim s As ICSharpCode.SharpZipLib.Zip.ZipInputStream = Nothing
        Try
            ExtractArchive = False
            RenameFailed = False
            If Not File.Exists(zip) Then Exit Function

            Me.Visible = True
            Call Center()

            ICSharpCode.SharpZipLib.Zip.ZipConstants.DefaultCodePage = 866
            s = New ICSharpCode.SharpZipLib.Zip.ZipInputStream(New FileStream(zip, FileMode.Open, FileAccess.Read))
            Dim theEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry = s.GetNextEntry()

            ProgressBar1.Value = 0

            ' This first pass only adds the entry sizes to the bar's current maximum; the stream
            ' reads forward only, so it is reopened for the data. A zip written as a stream gives a
            ' size only after the entry's data, so such an entry adds nothing here.
            While (Not (theEntry Is Nothing))
                ProgressBar1.Maximum += Math.Max(theEntry.Size, 0)
                theEntry = s.GetNextEntry()
            End While
            s.Close()

            s = New ICSharpCode.SharpZipLib.Zip.ZipInputStream(New FileStream(zip, FileMode.Open, FileAccess.Read))
            theEntry = s.GetNextEntry()
            Dim FileFav As String = Path.GetFileName(FillCombobox.GetFirstFileSetting())
            While (Not (theEntry Is Nothing))
                Dim directoryName As String = theEntry.Name
                If (directoryName <> String.Empty) Then

                    Dim OutFile As String = Path.Combine(outPath, directoryName)

                    ' Entries that resolve outside outPath, such as "../x", are skipped.
                    If Not IsInsideFolder(outPath, OutFile) Then
                        theEntry = s.GetNextEntry()
                        Continue While
                    End If

                    Dim dir2 As String = Path.GetDirectoryName(OutFile)

                    ' The folder is created before folder entries are skipped, so empty folders
                    ' are made too.
                    If (Not Directory.Exists(dir2)) Then
                        Directory.CreateDirectory(dir2)
                    End If

                    'Пропускаем папки подробнее см http://wiki.sharpdevelop.net/SharpZipLib@Zip.From_a_file.html
                    If Strings.Right(OutFile, 1) = "/" Then
                        theEntry = s.GetNextEntry()
                        Continue While
                    End If

                    ' Data goes to a .tmp file first so the existing file stays usable until the
                    ' final move; "db/base.mdb" is written as "db/base.tmp".
                    Dim outFileTmp As String = Path.Combine(outPath, Path.ChangeExtension(directoryName, ".tmp"))

                    'Меняем временное расширение чтобы не отключить функционал программы.

                    If File.Exists(outFileTmp) Then
                        File.Delete(outFileTmp)
                    End If

                    Using streamWriter As FileStream = New FileStream(outFileTmp, FileMode.Create, FileAccess.Write)
                        Dim Size As Integer = 2048
                        ' The array bound is Size, so the buffer holds 2049 bytes.
                        Dim data(Size) As Byte

                        While True
                            Size = s.Read(data, 0, data.Length)
                            If (Size > 0) Then
                                streamWriter.Write(data, 0, Size)
                                ProgressBar1.Value = Math.Min(ProgressBar1.Value + Size, ProgressBar1.Maximum)
                                ' DoEvents lets the bar repaint during the copy.
                                System.Windows.Forms.Application.DoEvents()
                            Else
                                Exit While
                            End If
                        End While
                    End Using


                    Dim fltemp As String = Path.GetFileNameWithoutExtension(outFileTmp) & ".*"
                    'Проверка избранного при разархивации базы Guest
                    'Если архивируем избранное то заменяем путь в избранных.

                    If FileFav Like fltemp Then
                        UpdateFavorite(outFileTmp, OutFile)
                    End If

                    RenameFile(outFileTmp, OutFile)
                End If

                theEntry = s.GetNextEntry()
            End While
            s.Close()
            ExtractArchive = Not RenameFailed

            MyLog.AddLog(TraceEventType.Information, "Разархивирован файл", zip & " разархивирован в  папку " & outPath)
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
            If s IsNot Nothing Then s.Close()
        End Try
        Me.Close()
    End Function

    ''' <summary>
    ''' The trailing separator stops "C:\out2" from counting as inside "C:\out".
    ''' </summary>
    Private Shared Function IsInsideFolder(basePath As String, target As String) As Boolean
        Dim root As String = Path.GetFullPath(If(String.IsNullOrEmpty(basePath), ".", basePath))
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            root &= Path.DirectorySeparatorChar
        End If
        Dim full As String = Path.GetFullPath(target)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    ' Set when a file of the archive could not be replaced, so that ExtractArchive returns False.
    Private RenameFailed As Boolean

    ''' <summary>
    ''' If overwriting fails, the old file is kept as .old and the move is retried; a leftover .tmp
    ''' is then deleted, ignoring errors. If the retry fails too, RenameFailed is set.
    ''' </summary>
    Private Sub RenameFile(FileTmp As String, FileOut As String)
        Try
            My.Computer.FileSystem.MoveFile(FileTmp, FileOut, True)
        Catch ex As Exception
            'Оставляем старые файлы как *.old
            Try
                Dim fOld As String = Path.ChangeExtension(FileOut, ".old")

                If File.Exists(fOld) Then
                    File.Delete(fOld)
                End If

                My.Computer.FileSystem.RenameFile(FileOut, Path.GetFileName(fOld))
                My.Computer.FileSystem.MoveFile(FileTmp, FileOut, True)

            Catch ex2 As Exception
                MyLog.AddLog(ex2, "Ошибка")
                RenameFailed = True
            End Try

            Try
                If File.Exists(FileTmp) Then My.Computer.FileSystem.DeleteFile(FileTmp)
            Catch ex3 As Exception

            End Try
        End Try
    End Sub

    Private Sub Center()

        Dim screenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width     'Ширина
        Dim screenHeight As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height   '// 'Высота

        Dim diffWidth As Integer = screenWidth - Me.Width   '// 'Вычисляем, насколько форма уже, чем экран, для горизонтального расположения
        Dim diffHeight As Integer = screenHeight - Me.Height   '// 'Вычисляем, насколько форма ниже экрана, для вертикального расположения

        '' 'Центрируем форму
        Me.Location = New Point(diffWidth / 2, diffHeight / 2)
    End Sub
End Class
