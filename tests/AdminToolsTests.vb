Imports System.IO
Imports Microsoft.Win32
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' The Администратор menu's tools through their forms, on the test's settings database, whose
''' folders (Archive, Access, Backup) lie in the test's temporary folder.
''' </summary>
<Collection("Program")>
Public Class AdminToolsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own TestData, and Dispose
    ''' releases it after that test.
    ''' </summary>
    Private ReadOnly Data As New TestData

    ''' <summary>
    ''' A folder of the test's @AppDir with files, holding their names, dated as given
    ''' ("name|yyyy-MM-dd").
    ''' </summary>
    Private Function Folder(ByVal Name As String, ByVal ParamArray Files() As String) As String
        Dim dir As String = Path.Combine(Data.Folder, Name)
        Directory.CreateDirectory(dir)
        For Each file As String In Files
            Dim part() As String = file.Split("|"c)
            ' Each file's content is its own name. EqualWriteTimes relies on this: the copy still
            ' reads "a.zip" afterwards, which shows it was never overwritten. Every entry needs
            ' its "|date" part, or part(1) is out of range.
            IO.File.WriteAllText(Path.Combine(dir, part(0)), part(0))
            IO.File.SetLastWriteTime(Path.Combine(dir, part(0)), Date.Parse(part(1)))
        Next
        Return dir
    End Function

    ''' <summary>Count archives for Folder, named for the day Days ago, one an hour from midnight.</summary>
    Private Shared Function Day(ByVal Days As Integer, ByVal Count As Integer) As String()
        ' The first 13 characters, "yyyy-MM-dd HH", tell the archives apart in the pruning test.
        ' All of them carry the same write time, 2020-01-01, so only the name dates an archive to
        ' its day.
        Return Enumerable.Range(0, Count).Select(Function(h) Format(Now.AddDays(-Days), "yyyy-MM-dd ") & Format(h, "00") & "_00.zip|2020-01-01").ToArray
    End Function

    ''' <summary>Runs the backup as Архивация файлов. Старт does; gives its rows once its form has closed.</summary>
    Private Shared Function RunBackup() As ListView
        Dim backup As New AsyncFileBackup
        ' The ListView is found before Run, because the form disposes itself when it is done. The
        ' reference still holds the rows after that. If the form is still open after 30 seconds,
        ' the rows are returned as they stand.
        Dim rows As ListView = backup.Controls.Find("Result", True)(0)
        backup.Run(True)
        Dim until As Date = Now.AddSeconds(30)
        Do Until backup.IsDisposed OrElse Now > until
            Application.DoEvents()
        Loop
        Return rows
    End Function

    <Fact>
    Public Sub Backup_ZipsTheFileWithThePasswordAndPrunesOldArchives()
        Dim arc As String = Folder("Archive/Main", Day(35, 3).Concat({"left.tmp|2020-01-01"}).ToArray)
        ' The archive entry's file becomes the test database itself, so the zip's name follows the
        ' database's write time, "yyyy-MM-dd HH_mm.zip". The archives 35 days old and left.tmp
        ' must be gone afterwards: only the new zip and the log may remain.
        Data.Query("UPDATE [Program ArcFiles] SET FileName = ?", Data.Database)
        Dim rows As ListView = RunBackup()
        Assert.Equal("OK", rows.Items(0).SubItems(3).Text)
        Dim zip As String = Path.Combine(arc, Format(File.GetLastWriteTime(Data.Database), "yyyy-MM-dd HH_mm") & ".zip")
        Assert.Equal({Path.GetFileName(zip), "backup_log.txt"}, Directory.GetFiles(arc).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Using z As New ZipFile(zip)
            ' The password is needed to read the entry. Copying it out in full and matching its
            ' Size shows that "backup" decrypts it.
            z.Password = "backup"
            Assert.True(z(0).IsCrypted)
            Dim entry As New MemoryStream
            z.GetInputStream(0).CopyTo(entry)
            Assert.Equal(z(0).Size, entry.Length)
        End Using
        Assert.Contains("Status=OK", File.ReadAllText(Path.Combine(arc, "backup_log.txt")))
    End Sub

    <Fact>
    Public Sub Backup_AnEmptyFileIsZippedAndTheNextEntryToo()
        Dim empty As String = Path.Combine(Folder("Data", "empty.txt|2020-01-01"), "empty.txt")
        ' Folder wrote the file's name into it, so it is emptied here. The second entry, added
        ' after it, must also end "OK".
        File.WriteAllText(empty, "")
        Data.Query("UPDATE [Program ArcFiles] SET FileName = ?", empty)
        Data.Query("INSERT INTO [Program ArcFiles] (FileName, FolderArc) VALUES (?, ?)", Data.Database, Path.Combine(Data.Folder, "Archive/Second"))
        Assert.Equal({"OK", "OK"}, RunBackup().Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(3).Text))
    End Sub

    <Fact>
    Public Sub Backup_AnEntryWhoseFolderCannotBeMadeLeavesTheArchiveBeforeIt()
        ' The second entry's archive folder would lie inside a file.
        Data.Query("UPDATE [Program ArcFiles] SET FileName = ?", Data.Database)
        ' This folder would lie inside the database file, so it cannot be made. The first entry's
        ' zip in Archive/Main must still exist.
        Data.Query("INSERT INTO [Program ArcFiles] (FileName, FolderArc) VALUES (?, ?)", Data.Database, Path.Combine(Data.Database, "Archive"))
        RunBackup()
        Assert.Single(Directory.GetFiles(Path.Combine(Data.Folder, "Archive/Main"), "*.zip"))
    End Sub

    <Fact>
    Public Sub Pruning_KeepsTheLastMinFilesOfADay_AndLooksNoFurtherThanMaxDaysPlus10()
        ' The form's own settings: MaxDays 10, MinFiles1 5 (today), MinFiles2 2; a day is pruned
        ' from 3 archives.
        Dim arc As String = Folder("Archive/Main", Day(0, 6).Concat(Day(4, 5)).Concat(Day(2, 2)).Concat(Day(10, 3)).Concat(Day(20, 3)).Concat(Day(21, 3)).ToArray)
        Using backup As New AsyncFileBackup
            ' Only these two calls run, without Run, so the expected set holds no new archive. The
            ' folder changes by deletion alone.
            backup.TypeArcFiles()
            backup.ArcClearFiles()
        End Using
        Dim kept = Directory.GetFiles(arc, "*.zip").Select(Function(f) Path.GetFileName(f).Substring(0, 13))
        ' Traced with MaxDays 10, MinFiles1 5, MinFiles2 2. Today's 6 archives keep the last 5
        ' (hours 01–05). Those from 4 days ago keep 2 of 5 (03, 04). The 2 from 2 days ago are
        ' under 3, so both stay. Those from 10 and 20 days ago all go. Those from 21 days ago are
        ' past 10 + 10, so they are left alone.
        Dim expected = Day(0, 6).Skip(1).Concat(Day(4, 5).Skip(3)).Concat(Day(2, 2)).Concat(Day(21, 3)).Select(Function(f) f.Substring(0, 13))
        Assert.Equal(expected.OrderBy(Function(f) f), kept.OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub CopyFolder_CopiesNewAndChangedFilesKeepingTheirTimes()
        Dim main As String = Folder("Archive/Main", "a.zip|2020-01-01", "b.zip|2020-01-02")
        Dim copy As String = Folder("Archive/Copy1", "b.zip|2019-05-05")
        Using frm As New CopyFolder
            frm.Arc1.Text = main
            frm.Arc2.Text = copy
            ' a.zip is missing from the copy, and b.zip is newer in the main archive (2020-01-02
            ' against 2019-05-05), so both are copied.
            Assert.Equal(2L, frm.StartCopy())
        End Using
        For Each name As String In {"a.zip", "b.zip"}
            Assert.Equal(File.GetLastWriteTime(Path.Combine(main, name)), File.GetLastWriteTime(Path.Combine(copy, name)))
        Next
    End Sub

    <Fact>
    Public Sub CopyFolder_AFailedCopyKeepsTheOldCopy()
        Dim main As String = Folder("Archive/Main", "b.zip|2020-01-02")
        Dim copy As String = Folder("Archive/Copy1", "b.zip|2019-05-05")
        ' The main archive's file is held open for writing, as while it is being written.
        Using held As New FileStream(Path.Combine(main, "b.zip"), FileMode.Open, FileAccess.ReadWrite, FileShare.None), frm As New CopyFolder
            frm.Arc1.Text = main
            frm.Arc2.Text = copy
            Assert.Equal({"Закончить копирование файлов ?"}, TestData.Answering(Sub() Assert.Equal(0L, frm.StartCopy())))
        End Using
        Assert.Equal(#5/5/2019#, File.GetLastWriteTime(Path.Combine(copy, "b.zip")))
    End Sub

    <Fact>
    Public Sub EqualWriteTimes_AreNeitherCountedNorCopied()
        Dim main As String = Folder("Archive/Main", "a.zip|2020-01-01")
        Dim copy As String = Folder("Archive/Copy1", "a.zip|2020-01-01")
        File.AppendAllText(Path.Combine(main, "a.zip"), " changed")
        ' The content differs, but the write times are equal again. Both the count and the copy
        ' must give 0, so neither looks at content.
        File.SetLastWriteTime(Path.Combine(main, "a.zip"), #1/1/2020#)
        Assert.Equal(0L, AsyncArcInfo.Main(main, copy))
        Using frm As New CopyFolder
            frm.Arc1.Text = main
            frm.Arc2.Text = copy
            Assert.Equal(0L, frm.StartCopy())
        End Using
        Assert.Equal("a.zip", File.ReadAllText(Path.Combine(copy, "a.zip")))
    End Sub

    <Fact>
    Public Sub CopyArcs_CopyAllAndStat_WriteEachEnabledCopysStatus()
        Folder("Archive/Main", "a.zip|2020-01-01", "b.zip|2020-01-02")
        Folder("Archive/Copy1", "a.zip|2020-01-01")
        Using frm As New CopyArcs
            frm.Show()
            TestData.Answering(Sub() frm.ArcFiles3.Arcs_Copy(True))
            ' Only b.zip is missing from Copy1, so one file is copied. The status goes both into
            ' grid row 1 and into the Copy1 row of the table.
            Assert.Equal("1 файлов скопировано", frm.ArcFiles3.DataGridView1.Rows(1).Cells(3).Value)
            Assert.Equal("1 файлов скопировано", Data.Query("SELECT StatusArc FROM [Program ArcFolders] WHERE FolderArc LIKE '%Copy1'"))
            File.SetLastWriteTime(Path.Combine(Data.Folder, "Archive/Main/a.zip"), #1/1/2021#)
            TestData.Answering(Sub() frm.ArcFiles3.Arcs_Info())
        End Using
        ' After a.zip's time moves to 2021, Arcs_Info reports one file due for update. The other
        ' two rows get no status and no date.
        Assert.Equal("1 файлам требуется обновление", Data.Query("SELECT StatusArc FROM [Program ArcFolders] WHERE FolderArc LIKE '%Copy1'"))
        Assert.Equal(2L, Data.Query("SELECT COUNT(*) FROM [Program ArcFolders] WHERE StatusArc = '' AND DataArc IS NULL"))
    End Sub

    <Fact>
    Public Sub ArcFiles_WritesTheEditedAndAddedFolders_AndDeletesTheDeletedOne()
        Using frm As New CopyArcs
            frm.Show()
            Dim grid As DataGridView = frm.ArcFiles3.DataGridView1
            grid.Rows(2).Cells(2).Value = "Копия 2"
            frm.ArcFiles3.BindingNavigatorAddNewItem1.PerformClick()
            grid.CurrentCell = grid.Rows(3).Cells(1)
            grid.Rows(3).Cells(1).Value = Path.Combine(Data.Folder, "Archive/Copy3")
            ' Moving the current cell to another row ends the edit of row 3, so the new row is
            ' written before row 1 is deleted.
            grid.CurrentCell = grid.Rows(1).Cells(1)
            TestData.Answering(Sub() frm.ArcFiles3.BindingNavigatorDeleteItem1.PerformClick())
            Assert.Equal(4, grid.Rows(2).DataBoundItem.Row.ArcID)
        End Using
        ' Each row is traced as ParentArcID, IsOn, the last 5 characters of FolderArc, and
        ' DescriptionArc. The Copy1 row is gone. The added row came with ParentArcID 2, IsOn 1 and
        ' no description.
        Assert.Equal("2 1 /Main Главный архив|2 0 Copy2 Копия 2|2 1 Copy3 ", Data.Query("SELECT group_concat(ParentArcID || ' ' || IsOn || ' ' || substr(FolderArc, -5) || ' ' || DescriptionArc, '|') FROM [Program ArcFolders]"))
    End Sub

    <Fact>
    Public Sub ArcFiles_AFolderAddedWithTheNavigatorIsWrittenAndCopiedOnceAButtonIsPressed()
        Folder("Archive/Main", "a.zip|2020-01-01")
        Dim copy As String = Path.Combine(Data.Folder, "Archive/Copy3")
        Using frm As New CopyArcs
            frm.Show()
            Dim grid As DataGridView = frm.ArcFiles3.DataGridView1
            frm.ArcFiles3.BindingNavigatorAddNewItem1.PerformClick()
            grid.Select()
            grid.CurrentCell = grid.Rows(3).Cells(1)
            grid.Rows(3).Cells(1).Value = copy
            ' Moving the focus from the grid to the button ends the new row's edit, as pressing
            ' the button would. Only then is Copy3 written and copied.
            frm.ButCopyArcs.Select()
            Assert.Equal({"Данные скопированы!"}, TestData.Answering(Sub() frm.ArcFiles3.Arcs_Copy(True)))
        End Using
        Assert.True(File.Exists(Path.Combine(copy, "a.zip")))
    End Sub

    <Fact>
    Public Sub ArcFiles_AOneOffCopyWithNoFolderInTheGridOpensNothing()
        Data.Query("DELETE FROM [Program ArcFolders]")
        Using frm As New CopyArcs
            frm.Show()
            frm.ButCopyOne.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of CopyFolder))
        End Using
    End Sub

    <Fact>
    Public Sub ShareFiles_AccessTab_AppliesTheFolderDefaults_AndCompacts()
        Dim access As String = Folder("Access", "Склад.mdb|2020-01-01", "Учёт.accdb|2020-01-01", "System.mdw|2020-01-01")
        Data.Query("UPDATE [Program Parameters] SET DefaultPWD = 'pwd' WHERE Parameter = 'FolderAccess'")
        Using frm As New ShareFiles
            ' Showing the form must raise no message. The list holds the mdb, then the accdb, then
            ' the mdw. The first mdb, the mdw, Admin and the folder's DefaultPWD fill the login
            ' fields.
            Assert.Empty(TestData.Answering(Sub() frm.Show()))
            frm.TabControl1.SelectedIndex = 1
            Assert.Equal({"Склад.mdb", "Учёт.accdb", "System.mdw"}, frm.FileMDB.Items.Cast(Of String).Select(Function(f) Path.GetFileName(f)))
            Assert.Equal({Path.Combine(access, "Склад.mdb"), Path.Combine(access, "System.mdw"), "Admin", "pwd"}, {frm.FileMDB.Text, frm.FileMDW.Text, frm.UserName.Text, frm.PasswordMDW.Text})
            Assert.Equal(String.Format("{0:dd.MM.yyyy HH:mm:ss}", #1/1/2020#), frm.lblDateUpdated.Text)
            Dim texts As List(Of String) = TestData.Answering(Sub() frm.ButCompact.PerformClick())
            Assert.StartsWith("База данных: " & Path.Combine(access, "Склад.mdb") & " сжата на", texts.Single)
        End Using
    End Sub

    <Fact>
    Public Sub ShareFiles_ListsTheServersOpenFiles_AndDisconnectsOneThroughOpenfiles()
        ' DirectoryEntry reads the open files of server fileserver from this file under the test's
        ' folder. The session line is no file, so only the two files are listed. Disconnecting the
        ' checked one removes its line.
        File.WriteAllLines(Path.Combine(Folder("LanmanServer"), "fileserver.txt"), {"file|\\fileserver\db\Склад.mdb|ivanov", "file|\\fileserver\db\Учёт.accdb|petrov", "session|ivanov|ivanov|PC-IVANOV"})
        Using frm As New ShareFiles
            frm.Show()
            Dim rows As ListView = frm.Controls.Find("Result", True)(0)
            Assert.Equal({"\\fileserver\db\Склад.mdb ivanov", "\\fileserver\db\Учёт.accdb petrov"}, rows.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & " " & item.SubItems(1).Text))
            rows.Items(0).Checked = True
            TestData.Answering(Sub() frm.ButDelete.PerformClick())
            Assert.Equal({"\\fileserver\db\Учёт.accdb"}, rows.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ShareFiles_AccessTab_AppliesTheDefaultsOfAFolderRowWithMoreParts()
        Folder("Access", "Склад.mdb|2020-01-01")
        ' The folder's ParameterValue gains a further ";"-separated part. The defaults must still
        ' apply to it.
        Data.Query("UPDATE [Program Parameters] SET ParameterValue = ParameterValue || ';Склад', DefaultPWD = 'pwd' WHERE Parameter = 'FolderAccess'")
        Using frm As New ShareFiles
            TestData.Answering(Sub() frm.Show())
            frm.TabControl1.SelectedIndex = 1
            Assert.Equal({"Admin", "pwd"}, {frm.UserName.Text, frm.PasswordMDW.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ShareFiles_DoubleClickOnAFolderOfAPlainServerName_ListsThatServersOpenFiles()
        File.WriteAllLines(Path.Combine(Folder("LanmanServer"), "fs2.txt"), {"file|\\fs2\db\Склад.mdb|ivanov"})
        Data.Query("UPDATE [Program Parameters] SET ParameterValue = '\\fs2\db' WHERE Parameter = 'FolderAccess'")
        Using frm As New ShareFiles
            frm.Show()
            frm.TabControl1.SelectedIndex = 1
            ' OnDoubleClick is protected, so reflection raises the double-click on Result1. The
            ' folder \\fs2\db must give domain WORKGROUP and server fs2, whose open files then
            ' fill Result.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.Controls.Find("Result1", True)(0), {EventArgs.Empty})
            Assert.Equal({"WORKGROUP", "fs2"}, {frm.Domen.Text, frm.Server.Text})
            Dim rows As ListView = frm.Controls.Find("Result", True)(0)
            Assert.Equal({"\\fs2\db\Склад.mdb"}, rows.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Runs Callback in a new domain whose registry is in the test's folder, as its home is (TestData):
    ''' Mono reads MONO_REGISTRY_PATH when a domain first uses the registry (this one already has).
    ''' </summary>
    Private Sub InRegistryDomain(ByVal Callback As CrossAppDomainDelegate)
        Data.SetEnvironment("MONO_REGISTRY_PATH", Path.Combine(Data.Folder, "registry"))
        ' The variable is set before the domain is made, so the new domain uses the test's
        ' registry the first time it touches the registry. The callbacks are Shared, so the
        ' database and folder go in as domain data. Unload runs even when an assertion fails.
        Dim domain As AppDomain = AppDomain.CreateDomain("registry", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.SetData("Database", Data.Database)
            domain.SetData("Folder", Data.Folder)
            domain.DoCallBack(Callback)
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    <Fact>
    Public Sub RegDLL_SavesTheClassesRootKeyOnce_AndReRegistersTheLibraryWithRegsvr32()
        InRegistryDomain(AddressOf ReRegisterTwice)
        ' Each of the two clicks unregisters and then registers the library once.
        Assert.Equal({"unregister mscomctl.ocx", "register mscomctl.ocx", "unregister mscomctl.ocx", "register mscomctl.ocx"}, File.ReadAllLines(Path.Combine(Data.Folder, "regsvr32.log")))
    End Sub

    <Fact>
    Public Sub RegistryUtilities_ACopyThatFailsPartwayGivesFalse_AndTheRenameKeepsTheKey()
        InRegistryDomain(AddressOf RenameOntoAVolatileKey)
    End Sub

    Private Shared Sub RenameOntoAVolatileKey()
        ' A lasting subkey cannot be made under a volatile key, so the copy of CLSID fails.
        Registry.ClassesRoot.CreateSubKey("Lib\CLSID").SetValue("", "{lib}")
        ' A lasting subkey cannot be made under a volatile key. The copy therefore fails partway:
        ' RenameSubKey gives False with one message, and Lib keeps its CLSID.
        Registry.ClassesRoot.CreateSubKey("Lib_OLD", RegistryKeyPermissionCheck.Default, RegistryOptions.Volatile).Close()
        ' Starts as True, so the False that follows can only come from the call.
        Dim renamed As Boolean = True
        Assert.Single(TestData.Answering(Sub() renamed = RegistryUtilities.RenameSubKey(Registry.ClassesRoot, "Lib", "Lib_OLD")))
        Assert.False(renamed)
        Assert.Equal("{lib}", Registry.ClassesRoot.OpenSubKey("Lib\CLSID").GetValue(""))
        Assert.Single(TestData.Answering(Sub() renamed = RegistryUtilities.CopyKey(Registry.ClassesRoot, "Missing", "Missing_OLD")))
        Assert.False(renamed)
    End Sub

    <Fact>
    Public Sub RegDLL_MacrosSettingGoesUnderTheInstalledAccessVersion()
        InRegistryDomain(AddressOf SetMacros)
    End Sub

    Private Shared Sub SetMacros()
        My.Settings.DatabaseName = AppDomain.CurrentDomain.GetData("Database")
        ' Access is registered as a program whose file (a copy of App.exe) has version 1.0.0.0.
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.GetData("Folder"), "MSACCESS.EXE")
        Directory.CreateDirectory(Path.GetDirectoryName(exe))
        File.Copy(Setup.File_Exe, exe)
        Registry.LocalMachine.CreateSubKey("Software\Classes\Access.Application\CLSID").SetValue("", "{access}")
        Registry.LocalMachine.CreateSubKey("Software\Classes\CLSID\{access}\LocalServer32").SetValue("", exe & " /automation")
        Assert.Equal("1.0.0.0", MsOffice.GetAppVersion("Access"))
        Using frm As New RegDLL
            frm.Show()
            frm.cbMacrosOK.Checked = True
            Assert.Equal({"Команда настройки макросов выполнена!"}, TestData.Answering(Sub() frm.OK_Button.PerformClick()))
        End Using
        Assert.Equal(1, Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\1.0\Access\Security").GetValue("VBAWarnings"))
    End Sub

    Private Shared Sub ReRegisterTwice()
        My.Settings.DatabaseName = AppDomain.CurrentDomain.GetData("Database")
        galdelix.Win.Roles.IsAdmin = True
        Registry.ClassesRoot.CreateSubKey("MSComctlLib.ListViewCtrl\InprocServer32").SetValue("", "%SystemRoot%\mscomctl.ocx", RegistryValueKind.ExpandString)
        Using frm As New RegDLL
            frm.Show()
            frm.TabControl1.SelectedIndex = 1
            For Each clsid As String In {"{first}", "{second}"}
                Registry.ClassesRoot.CreateSubKey("MSComctlLib.ListViewCtrl\CLSID").SetValue("", clsid)
                Assert.Equal({"Команда настройки библиотек выполнена!"}, TestData.Answering(Sub() frm.OK_Button.PerformClick()))
                ' The key is gone after each click, so the loop makes it again with the next
                ' CLSID.
                Assert.Null(Registry.ClassesRoot.OpenSubKey("MSComctlLib.ListViewCtrl"))
            Next
        End Using
        ' The _OLD key still holds the first click's CLSID, so the second click did not overwrite
        ' it. InprocServer32 keeps its unexpanded %SystemRoot% text.
        Assert.Equal("{first}", Registry.ClassesRoot.OpenSubKey("MSComctlLib.ListViewCtrl_OLD\CLSID").GetValue(""))
        Assert.Equal("%SystemRoot%\mscomctl.ocx", Registry.ClassesRoot.OpenSubKey("MSComctlLib.ListViewCtrl_OLD\InprocServer32").GetValue("", Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Data.Dispose()
    End Sub
End Class
