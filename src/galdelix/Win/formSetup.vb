' Runs an installer window that lists the programs bundled as numbered zip archives, copies the
' installer's own folder to a chosen catalog folder, and then starts the copied catalog program.
' On load, each archive's four-character prefix is looked up in the program table to build the
' description text, product label and logo, and the last matched ProgramID is remembered. Pressing
' OK disables the controls and hands the copy to a background worker, which stores the in/out
' folder pair in ListFolders. When the worker completes, a non-null pair means the copy succeeded,
' so an executable from the target is started and the installer exits.
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Core
Imports System.IO
Imports System.Security.Cryptography

Namespace galdelix.Win
Public NotInheritable Class formSetup
    ''' <summary>
    ''' Resolved through Setup.GetPathApplication on load; when the file exists, its text is read
    ''' with code page 1251 and appended to the program summary in the description box.
    ''' </summary>
    Public Shared Setup_FileName As String = "Documents\Лицензия.txt"
    ''' <summary>
    ''' Holds the four-character prefix of the zip file currently examined and is cleared when that
    ''' prefix is not numeric, so after the loop it reflects only the last archive.
    ''' </summary>
    Public AdID As String
    ''' <summary>
    ''' Set from the last archive whose prefix matches a program row and stays Nothing when none
    ''' match; VB string comparison treats Nothing as equal to "", so the later checks against ""
    ''' take the no-program branch.
    ''' </summary>
    Public ProgramID As String
    ''' <summary>
    ''' Filled by the background worker with the keys "in" and "out" and read in RunWorkerCompleted,
    ''' where Nothing means nothing is launched.
    ''' </summary>
    Private ListFolders As Hashtable

    Private Sub formSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Without the App_Data folder beside the installer, the form asks the user to unpack
            ' the archive first and exits before any database lookup.
            If Not Directory.Exists(Setup.GetPathApplication("App_Data")) Then
                MsgBox("Пожалуйста, разархивируйте все файлы из zip архива во временную папку, а потом запустите в ней установку программы. В дальнейшем временную папку можно удалить.", MsgBoxStyle.Critical, "Установка программы")
                Application.Exit()
                Return
            End If


            ' bsd_cat collects every matched program name, one per line, for the product label,
            ' while bsd_name keeps only the latest one for the logo lookup.
            Dim bsd_cat As String = ""
            Dim bsd_name As String = ""
            Dim sTextProgramm As String = "О ПРОГРАММЕ" & vbCrLf
            For Each sFile In Directory.GetFiles(Setup.GetPathApplication("install"), "*.zip", IO.SearchOption.TopDirectoryOnly)
                ' For example, "1234 Name.zip" gives "1234", which is then converted to an integer
                ' for the lookup; any zip file name is long enough, because ".zip" alone already
                ' has four characters.
                AdID = System.IO.Path.GetFileName(sFile).Substring(0, 4)

                If IsNumeric(AdID) Then

                    Dim taProgram As New MyProgramsTableAdapters.ProgramFilesTableAdapter
                    taProgram.Connection.ConnectionString = galdelix.Win.Config.GetConnectionString("")
                    Dim dtProgram As New MyPrograms.ProgramFilesDataTable
                    dtProgram = taProgram.GetProgramByAddID(CInt(AdID))

                    ' Only the first returned row is used, and an archive with no row adds nothing
                    ' to the texts.
                    If Not dtProgram Is Nothing Then
                        If dtProgram.Rows.Count <> 0 Then
                            Dim drProgram As MyPrograms.ProgramFilesRow = CType(dtProgram.Rows(0), MyPrograms.ProgramFilesRow)
                            sTextProgramm &= "   • " & drProgram.Text & ". " & Trim(drProgram.Description) & vbCrLf
                            If bsd_cat <> "" Then
                                bsd_cat &= vbCrLf
                            End If
                            bsd_cat &= drProgram.Text
                            bsd_name = drProgram.Text
                            ProgramID = CStr(drProgram.ProgramID)
                        End If
                    End If
                Else
                    AdID = ""
                End If
                ' The logo is set once: the first time the loop finds images\<name>.png, or else
                ' the fallback picture in the application folder itself. bsd_name may still hold
                ' an earlier archive's name, or be empty, when the current archive did not match.
                If LogoProgram.Image Is Nothing Then
                    Dim ImgName As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "images\" & bsd_name & ".png")
                    If IO.File.Exists(ImgName) Then
                        LogoProgram.Image = Image.FromFile(ImgName)
                    Else
                        ImgName = IO.Path.Combine(My.Application.Info.DirectoryPath, "Каталог программ.png")
                        If IO.File.Exists(ImgName) Then
                            LogoProgram.Image = Image.FromFile(ImgName)
                        End If
                    End If
                End If
            Next


            ' If no archive produced a logo, a last attempt uses the fallback picture inside the
            ' images subfolder.
            If LogoProgram.Image Is Nothing Then
                Dim ImgName As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "images\" & "Каталог программ.png")
                If IO.File.Exists(ImgName) Then
                    LogoProgram.Image = Image.FromFile(ImgName)
                End If
            End If

            ' A matched program means the catalog is installed in addition to it, so the summary
            ' says so; otherwise, the text describes the catalog alone.
            If ProgramID <> "" Then
                sTextProgramm &= "   • Дополнительно будет установлена программа 'Каталог программ от Zalrovel.ru', которая позволяет управлять установкой и обновлением программ и баз данных" & vbCrLf
            Else
                sTextProgramm &= "   • Данная программа позволяет управлять установкой и обновлением программ и баз данных от Zalrovel.ru" & vbCrLf
            End If


            If bsd_cat <> "" Then
                LabelProductName.Text = bsd_cat
            End If

            Me.Text = String.Format("Установка программ. Версия {0}", My.Application.Info.Version.ToString)

            Me.LabelCopyright.Text = My.Application.Info.Copyright.Replace(CStr(2015), CStr(Now.Year))

            ' The default target is a subfolder of the folder that Setup.CatalogGetFolder returns
            ' for "App.UserFolder"; ButSelectFolder can replace it.
            FolderOUT.Text = IO.Path.Combine(Setup.CatalogGetFolder("App.UserFolder"), "Каталог")

            Dim FileName As String = Setup.GetPathApplication(Setup_FileName)
            If IO.File.Exists(FileName) Then
                ' The summary built above is shown only together with the text file; if that file
                ' is missing, the description box is left unchanged.
                TextBoxDescription.Text = sTextProgramm & vbCrLf & IO.File.ReadAllText(FileName, System.Text.Encoding.GetEncoding(1251))
            End If
        Catch ex As Exception
            ' Any failure during loading is shown with its full trace, and the form stays open.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Disabling first keeps the target folder from being edited, or OK from being pressed
        ' again, while copying runs; RunWorkerCompleted re-enables the controls.
        MyEnabled(False)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Application.Exit()
    End Sub

    Public Function CatalogCreateFolder() As Hashtable
        Try
            ' The source is the folder of the running installer executable, so the whole unpacked
            ' set is copied.
            Dim sFolderIN As String = System.IO.Path.GetDirectoryName(Setup.File_Exe)

            ' The worker calls this method, so the folder label is read on the form's thread.
            Dim sFolderOUT As String = CStr(FolderOUT.Invoke(New Func(Of String)(Function() FolderOUT.Text)))
            ' Copying happens only when the target differs from the installer folder, ignoring
            ' case. Otherwise, or when the copy fails, Nothing is returned and nothing is launched
            ' afterwards.
            If Not String.Equals(sFolderIN, sFolderOUT, StringComparison.CurrentCultureIgnoreCase) Then
                If CatalogCopyFolder(sFolderIN, sFolderOUT, {"Setting"}) <> CStr(True) Then Return Nothing
                Dim h As New Hashtable
                h("in") = sFolderIN
                h("out") = sFolderOUT
                Return h
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Setup.CatalogCreateFolder")
        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns CStr(True) when every file is copied, CStr(False) after any error, and "" when the
    ''' source and target are the same. Top-level DLLs are first moved into the source's Libs
    ''' subfolder, so the copy places them under Libs in the target.
    ''' </summary>
    Public Function CatalogCopyFolder(ByVal FolderIN As String, ByVal FolderOUT As String, ByVal NoFolders() As String) As String
        Try
            If String.Equals(FolderIN, FolderOUT, StringComparison.CurrentCultureIgnoreCase) Then Return ""
            Dim sFolderLib As String = IO.Path.Combine(FolderIN, "Libs")
            If Not My.Computer.FileSystem.DirectoryExists(sFolderLib) Then
                My.Computer.FileSystem.CreateDirectory(sFolderLib)
            End If

            '//перемещаем файл в подпапку Libs
            For Each f As String In My.Computer.FileSystem.GetFiles(FolderIN, FileIO.SearchOption.SearchTopLevelOnly, "*.dll")
                ' The move overwrites a same-named DLL already in Libs and changes the source
                ' folder itself before anything is copied.
                My.Computer.FileSystem.MoveFile(f, IO.Path.Combine(sFolderLib, IO.Path.GetFileName(f)), True)
            Next

            ' Files matching this settings file name are passed to Config.UpdateFavorite together
            ' with ProgramID.
            Dim sSettingFile As String = IO.Path.GetFileName(FillCombobox.GetFirstFileSetting)
            Dim sErrors As String = ""

            For Each FileIN As String In My.Computer.FileSystem.GetFiles(FolderIN, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                Dim sFileAndPath As String = FileIN.ToLower
                ' Exclusions are tested against the lower-cased full path, so the patterns must
                ' stay lower-case. The folders NoFolders names in FolderIN are left out whole.
                If Not sFileAndPath Like "*.vshost.*" And
                  Not sFileAndPath Like "*\установить*.xml" And
                  Not sFileAndPath Like "*.pdb" And
                  Not sFileAndPath Like "*.tmp" And
                  Not sFileAndPath Like "*\set.bat" And
                  Not NoFolders.Any(Function(sFolder) sFileAndPath.StartsWith(IO.Path.Combine(FolderIN, sFolder).ToLower & IO.Path.DirectorySeparatorChar)) Then
                    ' A file that fails to copy is noted, and the remaining files are still
                    ' processed.
                    Try
                        Dim FileOUTFld As String = System.IO.Path.GetDirectoryName(FileIN)
                        ' Rebuilds the relative directory under FolderOUT: with FolderIN "C:\S", a
                        ' file in "C:\S\a\b" goes to FolderOUT & "\a\b", and files directly in
                        ' FolderIN go to FolderOUT itself.
                        If FileOUTFld.Length > FolderIN.Length Then
                            FileOUTFld = FolderOUT & FileOUTFld.Substring(FolderIN.Length)
                        Else
                            FileOUTFld = FolderOUT
                        End If

                        If Not System.IO.Directory.Exists(FileOUTFld) Then System.IO.Directory.CreateDirectory(FileOUTFld)

                        Dim FileOUTName As String = System.IO.Path.GetFileName(FileIN)
                        ' The installer executable is renamed to the catalog executable name. Its
                        ' config file goes to the root of FolderOUT under the matching name,
                        ' because the .NET runtime pairs name.exe.config with name.exe.
                        If FileOUTName Like "Установить *.exe" Then
                            FileOUTName = "Каталог программ от selsato.exe"
                        ElseIf FileOUTName Like "Установить *.exe.config" Then
                            FileOUTFld = FolderOUT
                            FileOUTName = "Каталог программ от selsato.exe.config"
                        ElseIf FileOUTName Like sSettingFile Then
                            Dim FileOUT As String = IO.Path.Combine(FileOUTFld, FileOUTName)
                            Config.UpdateFavorite(FileIN, FileOUT, {ProgramID})
                        End If

                        If FileOUTName <> "" Then
                            Dim FileOUT As String = IO.Path.Combine(FileOUTFld, FileOUTName)
                            My.Computer.FileSystem.CopyFile(FileIN, FileOUT, True)
                        End If

                    Catch ex As Exception
                        ' Each failure is recorded with its source path, and all failures are
                        ' reported together after the loop.
                        sErrors &= FileIN & ": " & ex.Message & vbCrLf
                    End Try

                End If
            Next


            If sErrors <> "" Then
                ' The worker calls this method, so the message is shown on the form's thread.
                Invoke(New Action(Sub() MsgBox(sErrors, MsgBoxStyle.Critical, "Setup.CatalogCopyFolder")))
                Return CStr(False)
            End If
            Return CStr(True)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Setup.CatalogCopyFolder")
            Return CStr(False)
        End Try
    End Function

    Private Sub LabelSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSite.Click
        ' Passes the site label's text to explorer.exe as its argument.
        Process.Start("explorer.exe", LabelSite.Text)
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread. The result goes into the field, not e.Result, and
        ' RunWorkerCompleted reads it there.
        ListFolders = CatalogCreateFolder()
    End Sub

    ''' <summary>
    ''' Shows the progress box while the form is disabled and toggles only the labels, text boxes
    ''' and buttons in both panels; other control types keep their state.
    ''' </summary>
    Private Sub MyEnabled(ByVal Flag As Boolean)
        ProgressBox.Visible = Not Flag
        LogoProgram.Enabled = Flag

        For Each ctrl As Control In TableLayoutPanel.Controls
            If TypeOf ctrl Is Label Or TypeOf ctrl Is TextBox Or TypeOf ctrl Is Button Then
                ctrl.Enabled = Flag
            End If
        Next

        For Each ctrl As Control In FlowLayoutPanel1.Controls
            If TypeOf ctrl Is Label Or TypeOf ctrl Is TextBox Or TypeOf ctrl Is Button Then
                ctrl.Enabled = Flag
            End If
        Next
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        MyEnabled(True)
        ' ListFolders is Nothing when the folders are the same or copying failed. In that case the
        ' form stays open with its controls re-enabled.
        If Not ListFolders Is Nothing Then
            Dim Params As String = String.Join(" ", My.Application.CommandLineArgs)

            ' Starts the last executable by name found in the folder the catalog was copied to.
            Dim Fil As String = IO.Path.Combine(ListFolders("out"), Setup.GetLastFile(ListFolders("out"), "ByName", "*.exe"))
            Me.WindowState = FormWindowState.Minimized
            ' With no command-line arguments and a matched program, the catalog starts with "/r2"
            ' and the ProgramID. When arguments were given, or no program matched, it starts with
            ' no arguments.
            If My.Application.CommandLineArgs.Count = 0 And ProgramID <> "" Then
                Params = "/r2 " & ProgramID
            Else
                Params = ""
            End If

            Dim p As New System.Diagnostics.Process()
            p.StartInfo.FileName = Fil
            p.StartInfo.Arguments = Params
            p.StartInfo.CreateNoWindow = False
            ' The working directory is set to the executable's folder, so the started catalog
            ' resolves relative paths there; the installer exits right after the start.
            p.StartInfo.UseShellExecute = False
            p.StartInfo.WorkingDirectory = System.IO.Path.GetDirectoryName(Fil)
            p.Start()
            Application.Exit()
        End If

    End Sub

    Private Sub formSetup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Brings the window to the front once it is first shown.
        Activate()
    End Sub

    Private Sub FolderOUT_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderOUT.DoubleClick
        ' Opens the target folder in Explorer on double-click.
        Process.Start("explorer.exe", FolderOUT.Text)
    End Sub

    Private Sub ButSelectFolder_Click(sender As Object, e As EventArgs) Handles ButSelectFolder.Click
        ' Создание нового объекта FolderBrowserDialog
        Dim openFolder As New FolderBrowserDialog()

        ' Задаем описание папок.
        openFolder.Description = "Выберите папку для каталога"
        ' Установка начальной папки для открытия
        openFolder.RootFolder = System.Environment.SpecialFolder.UserProfile
        ' Разрешение на создание папок в обзоре
        openFolder.ShowNewFolderButton = True


        ' Вызов метода ShowDialog() и проверка 
        ' возвращаемого результата
        If (openFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            ' Измененное свойство SelectedPath объекта используется для приведения
            ' к строковому типу переменной folderName, т.е. в выбранную пользователем папку
            Dim folderName As String = openFolder.SelectedPath
            ' Only an OK result changes the target, and cancelling keeps the previous folder.
            FolderOUT.Text = folderName
        End If

        ' Освобождение всех ресурсов, используемых объектом FolderBrowserDialog
        openFolder.Dispose()

        ' Очистка переменной
        openFolder = Nothing
    End Sub
End Class
End Namespace
