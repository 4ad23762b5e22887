' Copies an installed program's folder into a chosen parent folder under the program's versioned
' name, then puts a desktop shortcut to the copy. Load fills the destination folder and the
' versioned name from the catalog row passed to the constructor, and closes the form if no version
' is found. ButOK checks that the zip file exists and that the destination is absent, copies the
' source tree, and calls CreateIconDesktop with the new folder. The shortcut paths are rebuilt
' from file names in the original install folder, rebased onto the copy.
Partial Public Class ProgramList_CopyProgram
    'Общие переменные для всей формы
    Public FileName As String = "" 'Полное имя excel-файла для импорта
    Dim Caller As Form 'Форма, которая вызывает данную
    ''' <summary>
    ''' Catalog row given to the constructor; Load, ButOK and CreateIconDesktop read its name,
    ''' folder IDs, file names and tooltip.
    ''' </summary>
    Dim Prog As MyPrograms.ProgramFilesRow

    Public Sub New(ByVal Prog1 As MyPrograms.ProgramFilesRow)
        ' Этот вызов является обязательным для конструктора.
        Me.InitializeComponent()
        Me.Prog = Prog1
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
    End Sub

    Private Sub FormCopy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DatabaseFolder is the parent under which ButOK creates the copy; it starts at the
        ' working-versions folder.
        Me.DatabaseFolder.Text = App.Folder(App.FolderType.Рабочие_версии, False)

        Me.DatabaseName.Text = Prog.Text
        ' IconName is both the shortcut title and the name of the destination subfolder, e.g.
        ' parent C:\Work and name "X 1.2" give C:\Work\X 1.2.
        Me.IconName.Text = App.GetProgramNameWithVersion(Prog)
        If Me.IconName.Text = "" Then
            MsgBox("Версия программы " & Prog.Text & " для копирования не найдена!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Каталог zalrovel.ru")
            ' Closing from Load ends the dialog before the user can press OK.
            Me.Close()
        End If

    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        ' Closed, not disposed: under Mono a dialog disposed in its own ShowDialog leaves the catalog
        ' disabled.
        Me.Close()
    End Sub

    Private Sub CreateIconDesktop(ByVal FolderOut As String)
        'Создание иконки на рабочем столе

        Dim ProgramParams As String, fileName As String
        ' Params and FileApp are resolved against the original install folder; below only their
        ' file names are kept and joined to FolderOut.
        Dim Folder As String = galdelix.Win.Setup.GetFolder(Prog.FolderAppID)
        ProgramParams = galdelix.Win.Setup.GetFileName(Folder, Prog.Params, "")
        fileName = galdelix.Win.Setup.GetFileName(Folder, Prog.FileApp, "")


        Dim IconPath As String = galdelix.Win.Setup.GetPathApplication("images\leaderaccess.ico")

        ' For an Access program the shortcut points at the database of ProgramParams in the copy,
        ' with no arguments. Otherwise it points at the copied executable and passes ProgramParams
        ' as arguments.
        If InStr(fileName.ToLower, "msaccess.exe", CompareMethod.Text) > 0 Then
            ' Quotes are stripped before GetFileName, so a quoted "C:\App\db.mdb" becomes
            ' FolderOut\db.mdb.
            ProgramParams = IO.Path.Combine(FolderOut, IO.Path.GetFileName(ProgramParams.Replace("""", "")))
            galdelix.Win.Setup.CreateShortCutOnDesktopProgram(Me.IconName.Text, ProgramParams, "", Prog.ToolTipText, IconPath, 1)
        Else
            ' Only the executable's file name is kept, so it must sit at the top level of the
            ' copied folder.
            fileName = IO.Path.Combine(FolderOut, IO.Path.GetFileName(fileName))
            galdelix.Win.Setup.CreateShortCutOnDesktopProgram(Me.IconName.Text, fileName, ProgramParams, Prog.ToolTipText, IconPath, 1)
        End If

    End Sub

    Private Sub CreateIconMenu(ByVal NameIcon As String, ByVal FolderOut As String)

    End Sub


    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        'Копирование программы

        Me.ButOK.Enabled = False
        Me.ButCancel.Enabled = False
        Me.ButHelp.Enabled = False
        Try
            ' The zip file is only checked for existence, as a precondition for copying.
            Dim FileZip As String = galdelix.Win.Setup.GetZipFileName(Prog)
            'Проверяем, что существует zip файл с программой
            If Not IO.File.Exists(FileZip) Then
                MsgBox("zip файл программы " + Prog.Text + " не найден!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Exit Try
            End If

            Dim ProgName As String = App.GetProgramNameWithVersion(Prog)
            If App.GetProgramNameWithVersion(Prog) = "" Then
                MsgBox("Версия программы " & ProgName & " не найдена!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Каталог zalrovel.ru")
                Exit Try
            End If

            'Проверка наличия папки с программой
            Dim Folder As String = galdelix.Win.Setup.GetFolder(Prog.FolderZipID)

            'Проверка наличия новой базы данных
            Dim FolderOut As String = IO.Path.Combine(Me.DatabaseFolder.Text, ProgName)

            Dim FolderIn As String = App.GetFolderWithID(Prog)
            ' An existing destination aborts the copy, so an earlier copy of this version is never
            ' overwritten; the user must delete it first.
            If IO.Directory.Exists(FolderOut) Then
                MsgBox("Версия " & ProgName & " уже существует. Удалите папку " & FolderOut & " на диске, если хотите обновить версию или ее убрать из меню", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Каталог zalrovel.ru")
                Exit Try
            ElseIf Not IO.Directory.Exists(FolderIn) Then
                MsgBox("Папка с программой " & FolderIn & " не найдена!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Каталог zalrovel.ru")
                Exit Try
            End If

            ' The shortcut is made only after the copy succeeds; an exception from either is shown
            ' in the Catch and the form stays open.
            My.Computer.FileSystem.CopyDirectory(FolderIn, FolderOut, True)

            'Создание иконки на рабочем столе
            CreateIconDesktop(FolderOut)

            ' The form closes only on this successful path.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.ButOK.Enabled = True
        Me.ButCancel.Enabled = True
        Me.ButHelp.Enabled = True
    End Sub

    Private Function SaveConnection() As Boolean

    End Function

    Private Sub ButFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ButFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The picker opens at the current DatabaseFolder; cancelling leaves the field unchanged.
        Me.FolderBrowserDialog1.Description = "Выберите папку, где будут находится базы данных"
        Me.FolderBrowserDialog1.ShowNewFolderButton = True
        Me.FolderBrowserDialog1.SelectedPath = Me.DatabaseFolder.Text
        Dim rez As DialogResult = Me.FolderBrowserDialog1.ShowDialog
        If rez = System.Windows.Forms.DialogResult.OK Then
            Me.DatabaseFolder.Text = Me.FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ButHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButHelp.Click
        MsgBox("СПРАВКА" & vbCrLf & "Для удаления стабильной версии удалите папку с программой на диске средствами Windows" & vbCrLf, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Администратор")
    End Sub

    Private Sub ButCatalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCatalog.Click
        ' Same folder query as in Load but with True; the form then closes without copying.
        App.Folder(App.FolderType.Рабочие_версии, True)
        Me.Close()
    End Sub

End Class
