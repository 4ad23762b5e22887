Imports System.IO

''' <summary>
''' What the catalog does through its forms as the program joins them: the main form's menu and
''' lists, the install folder at start, the command line, the catalog's update and installer, the
''' log viewer and the administrator's remaining items.
''' </summary>
<Collection("Program")>
Public Class CatalogTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own TestData, because xUnit makes a new instance of the class for every
    ''' Fact; Dispose at the end of the class releases it.
    ''' </summary>
    Private ReadOnly Data As New TestData

    ''' <summary>
    ''' Runs before every test, so each test starts after its own call to Data.CopyDistribution and
    ''' shares nothing with the test before it.
    ''' </summary>
    Public Sub New()
        Data.CopyDistribution()
    End Sub

    ''' <summary>The main form as the program makes it (its default instance), shown.</summary>
    Private Shared Function Catalog() As MainForm
        ' Setting the default instance to Nothing makes the next read of
        ' My.MyProject.Forms.MainForm build a new form, so a test never sees a form, its menu or
        ' its list left over from another test.
        My.MyProject.Forms.MainForm = Nothing
        Dim frm As MainForm = My.MyProject.Forms.MainForm
        frm.Show()
        ' DoEvents runs the messages queued by Show, such as load and the first layout, so the
        ' menu and lists exist before the test reads them.
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>The texts of the menu's group buttons, in their order.</summary>
    Private Shared Function Buttons(ByVal Menu As CatalogMenu) As String()
        ' Only Button controls are taken, in the panel's Controls order; a flow layout places them
        ' in that same order, so the array matches what the user sees.
        Return Menu.FlowLayoutPanel1.Controls.OfType(Of Button).Select(Function(b) b.Text).ToArray
    End Function

    ''' <summary>
    ''' Clicks Item and gives the arguments of the program it started, from the line ("date time
    ''' arguments") that program added to Log in the home folder.
    ''' </summary>
    Private Function Started(ByVal Item As ToolStripItem, Optional ByVal Log As String = "explorer.log") As String
        ' Log is a file name relative to Data.Folder, the home folder where the started program
        ' appends its line.
        Log = Path.Combine(Data.Folder, Log)
        ' Counting the lines before the click lets the loop notice only the line this click adds;
        ' a log that does not exist yet counts as 0 lines.
        Dim lines As Integer = If(File.Exists(Log), File.ReadAllLines(Log).Length, 0)
        Item.PerformClick()
        ' Polls up to 100 times with 200 ms sleeps, about 20 seconds in all, because the started
        ' program runs in its own process and writes its line later.
        For i As Integer = 1 To 100
            ' Substring(20) drops the timestamp: date '+%F %T' writes a 10-character date, a
            ' space, an 8-character time and a space, so the arguments begin at index 20.
            If File.Exists(Log) AndAlso File.ReadAllLines(Log).Length > lines Then Return File.ReadAllLines(Log).Last.Substring(20)
            Threading.Thread.Sleep(200)
        Next
        ' Nothing means no new line appeared within the wait, and the caller's Assert.Equal then
        ' fails with that value.
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs Action with empty zips of those names in the install folder beside the program; takes
    ''' them away after, also from OK and Error, and puts back Error's Прочти.txt.
    ''' </summary>
    Private Shared Sub WithInstallZips(ByVal Names() As String, ByVal Action As Action)
        ' The install folder beside the program, which the catalog scans for zips when its main
        ' form is built.
        Dim install As String = Setup.GetPathApplication("install")
        ' Error's Прочти.txt is kept as bytes before the action, because a failed install appends
        ' a line to it; Finally writes it back so the next test reads the same content.
        Dim readMe As Byte() = File.ReadAllBytes(Path.Combine(install, "Error", "Прочти.txt"))
        Try
            For Each name As String In Names
                File.WriteAllText(Path.Combine(install, name), "")
            Next
            Action()
        Finally
            File.WriteAllBytes(Path.Combine(install, "Error", "Прочти.txt"), readMe)
            For Each name As String In Names
                ' The empty string stands for the install folder itself, since
                ' Path.Combine(install, "", name) gives install/name; File.Delete does nothing for
                ' a missing file, so each zip is removed from wherever the run moved it.
                For Each folder As String In {"", "OK", "Error"}
                    File.Delete(Path.Combine(install, folder, name))
                Next
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Start_ShowsTheMenuGroupsTheUserMaySee_AndTheFavourites()
        ' Limiting СПРАВКА to the role group Бухгалтерия takes it off this user's menu, so only
        ' ИЗБРАННОЕ, ПРОГРАММЫ and ВЫХОД remain.
        Data.Query("UPDATE ProgramGroups SET RoleGroups = 'Бухгалтерия' WHERE GroupName = 'СПРАВКА'")
        Dim menu As CatalogMenu = Catalog().CatalogMenu2
        Assert.Equal({"ИЗБРАННОЕ", "ПРОГРАММЫ", "ВЫХОД"}, Buttons(menu))
        ' At start the list shows the favourites group, whose single program in the test data is
        ' Склад.
        Assert.Equal({"Склад"}, menu.ProgramList1.ListViewMenu.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub SettingsFileChosenBelowTheLogo_ReloadsTheMenuFromThatFile()
        ' A second settings database beside the program; the combo below the logo lists it after
        ' the current one, so index 1 picks it.
        Dim other As String = Data.MakeDatabase(Setup.GetPathApplication("App_Data/Setting_Other.mdb"))
        Try
            ' Group 10 is renamed only in the current database, so the button texts tell which
            ' file the menu came from: РАБОТА before the switch and ПРОГРАММЫ after it.
            Data.Query("UPDATE ProgramGroups SET GroupName = 'РАБОТА' WHERE GroupID = 10")
            Dim menu As CatalogMenu = Catalog().CatalogMenu2
            Assert.Equal({"ИЗБРАННОЕ", "РАБОТА", "СПРАВКА", "ВЫХОД"}, Buttons(menu))
            ' Setting SelectedIndex raises the selection change, which reloads the menu before the
            ' assignment returns, so the buttons can be read at once.
            menu.ComboBox_Setting.SelectedIndex = 1
            Assert.Equal({"ИЗБРАННОЕ", "ПРОГРАММЫ", "СПРАВКА", "ВЫХОД"}, Buttons(menu))
        Finally
            ' Choosing the other file changes My.Settings.DatabaseName; putting back Data.Database
            ' keeps the later tests on the test database.
            My.Settings.DatabaseName = Data.Database
            File.Delete(other)
        End Try
    End Sub

    <Fact>
    Public Sub Group_ListsItsPrograms_TheOnesNotInstalledGreyed()
        ' Installs Склад (ID 12) without starting it. Together with Каталог программ, it is one of
        ' the two programs expected to keep their normal colour.
        Setup.ProgActivate(Nothing, 12, False)
        Dim menu As CatalogMenu = Catalog().CatalogMenu2
        menu.FlowLayoutPanel1.Controls.OfType(Of Button).Single(Function(b) b.Text = "ПРОГРАММЫ").PerformClick()
        ' Each item becomes its text plus whether its ForeColor is Gray, so one assert checks the
        ' order of the list and which items are greyed.
        Assert.Equal({"Каталог программ False", "Склад False", "Блокнот True", "Справочник True"},
                     menu.ProgramList1.ListViewMenu.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & (i.ForeColor = Drawing.Color.Gray)))
    End Sub

    <Fact>
    Public Sub GroupButton_BuildsItsListOncePerMouseClick()
        ' Only the form's CursorChanged events are counted, so cursor changes made elsewhere do
        ' not change the count.
        Dim frm As MainForm = Catalog()
        Dim button As Button = frm.CatalogMenu2.FlowLayoutPanel1.Controls.OfType(Of Button).Single(Function(b) b.Text = "ПРОГРАММЫ")
        ' A build of the list shows the wait cursor and then the default one: two changes.
        Dim changes As Integer = 0
        ' A single build of the list changes the cursor twice, so a second build for the same
        ' click would bring the count to 4.
        AddHandler frm.CursorChanged, Sub() changes += 1
        ' The mouse's button down and up on the menu button, as the window system sends them.
        Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' &H201 and &H202 are WM_LBUTTONDOWN and WM_LBUTTONUP; wParam 1 marks the left button as
        ' held, and lParam packs y in the high 16 bits and x in the low ones, so (5 << 16) Or 5 =
        ' 327685 is the point (5, 5) inside the button.
        wndProc.Invoke(button, {Message.Create(button.Handle, &H201, New IntPtr(1), New IntPtr(5 << 16 Or 5))})
        wndProc.Invoke(button, {Message.Create(button.Handle, &H202, IntPtr.Zero, New IntPtr(5 << 16 Or 5))})
        ' Exactly 2 shows that the down and up pair builds the list once, not once for the mouse
        ' click and again for the button's Click.
        Assert.Equal(2, changes)
    End Sub

    <Fact>
    Public Sub ContextMenu_WithNoProgramSelected_HasTheProgramsItemsOff()
        Dim list As ProgramList = Catalog().CatalogMenu2.ProgramList1
        ' The menu's opening code sets Enabled from the selection, so the selection is cleared
        ' before Show.
        list.ListViewMenu.SelectedItems.Clear()
        list.MenuRight.Show(list.ListViewMenu, Drawing.Point.Empty)
        Assert.False(list.MenuItem_BuyProg.Enabled)
        Assert.False(list.MenuItem_AddFavorite.Enabled)
        ' Closing between the two Show calls makes the second Show open the menu again and rerun
        ' that code with item 0 selected.
        list.MenuRight.Close()
        list.ListViewMenu.Items(0).Selected = True
        list.MenuRight.Show(list.ListViewMenu, Drawing.Point.Empty)
        Assert.True(list.MenuItem_BuyProg.Enabled)
        list.MenuRight.Close()
    End Sub

    <Fact>
    Public Sub ListBackground_RedrawnAtAResize_DisposesTheBitmapItReplaces()
        ' The logo is written into the images folder under the program's folder, and
        ' App.Start.Logo names only the file.
        Dim logo As String = Path.Combine(My.Application.Info.DirectoryPath, "images", "test-logo.bmp")
        Directory.CreateDirectory(Path.GetDirectoryName(logo))
        Using bitmap As New Drawing.Bitmap(20, 20)
            bitmap.Save(logo, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Data.Query("UPDATE [Program Parameters] SET ParameterValue = 'test-logo.bmp' WHERE Parameter = 'App.Start.Logo'")
        Try
            ' A bare Form hosts a new ProgramList, so the test does not depend on MainForm.
            Using host As New Form, list As New ProgramList
                host.Controls.Add(list)
                host.Show()
                ' The first resize makes a background bitmap and the second replaces it; before
                ' holds the replaced one.
                list.Width += 10
                Dim before As Drawing.Image = list.ListViewMenu.BackgroundImage
                list.Width += 10
                Assert.NotSame(before, list.ListViewMenu.BackgroundImage)
                ' Reading Width from a disposed System.Drawing image throws ArgumentException,
                ' which shows the replaced bitmap was disposed.
                Assert.Throws(Of ArgumentException)(Function() before.Width)
            End Using
        Finally
            ' The logo file is removed here; the parameter change goes away with Data.
            File.Delete(logo)
        End Try
    End Sub

    <Fact>
    Public Sub Delete_GreysTheProgramsItemAtOnce()
        ' Installs Склад first, so the delete has a program folder to remove.
        Setup.ProgActivate(Nothing, 12, False)
        Dim list As ProgramList = Catalog().CatalogMenu2.ProgramList1
        list.ListViewMenu.Items(0).Selected = True
        TestData.Answering(Sub() list.MenuItem_DeleteFolder.PerformClick())
        ' The colour is read right after the click with no refresh of the list, so the delete
        ' itself must grey the item.
        Assert.Equal(Drawing.Color.Gray, list.ListViewMenu.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Склад").ForeColor)
    End Sub

    <Fact>
    Public Sub FoldersAndWebLink_OpenInExplorer_ShortcutOnTheDesktop()
        Setup.ProgActivate(Nothing, 12, False)
        Dim list As ProgramList = Catalog().CatalogMenu2.ProgramList1
        list.ListViewMenu.Items(0).Selected = True
        Dim programs As String = Path.Combine(Data.Folder, "Programs")
        ' Each Started call reads the new line in explorer.log: the program's folder 0012_Склад,
        ' then the programs folder with a trailing slash, then the program's web address.
        Assert.Equal(Path.Combine(programs, "0012_Склад"), Started(list.MenuItem_OpenFolder))
        Assert.Equal(programs & "/", Started(list.MenuItem_OpenMainFolder))
        Assert.Equal("http://www.sklad.example/12", Started(list.MenuItem_WebSite))
        ' The .lnk is read as text; its first two lines are TargetPath, the program's exe, and
        ' Arguments, the quoted Склад.txt in the same folder.
        TestData.Answering(Sub() list.MenuItem_CreateIcon.PerformClick())
        Assert.Equal({"TargetPath=" & programs & "/0012_Склад/program.exe", "Arguments=""" & programs & "/0012_Склад/Склад.txt"""},
                     File.ReadAllLines(Path.Combine(Data.Folder, "Desktop", "Склад.lnk")).Take(2))
    End Sub

    <Fact>
    Public Sub CommandLineR_StartsTheProgramAndClosesTheCatalog()
        ' The program runs as a separate mono process with /r 12; UseShellExecute False starts
        ' mono directly, with no shell in between.
        Using app As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" /r 12", Setup.GetPathApplication("App.exe"))) With {.UseShellExecute = False})
            Dim closed As Boolean = app.WaitForExit(60000)
            ' When the wait ends with the process still running, it is killed so it does not
            ' outlive the test, and closed stays False so the assert fails.
            If Not closed Then app.Kill()
            Assert.True(closed)
        End Using
        ' starts.txt in Склад's folder shows that /r 12 started program 12 before the catalog
        ' closed.
        Assert.True(TestData.WaitForFile(Path.Combine(Data.Folder, "Programs", "0012_Склад", "starts.txt")))
    End Sub

    <Fact>
    Public Sub InstallFolderAtStart_InstalledToOK_FailedToError_UnknownStays()
        ' Справочник's web distribution is not served here; without parameters its failure shows no message.
        Data.Query("UPDATE ProgramFiles SET Params = '' WHERE ProgramID = 14")
        Dim install As String = Setup.GetPathApplication("install")
        ' The zip names begin with the program ID: 13 installs, 14 fails, and 99 matches no
        ' program.
        WithInstallZips({"13_Блокнот.zip", "14_Справочник.zip", "99_Нет.zip"},
                        Sub()
                            ' Building the main form processes the install folder before it
                            ' returns, so the results can be checked on disk right after.
                            Catalog()
                            Assert.True(File.Exists(Path.Combine(install, "OK", "13_Блокнот.zip")))
                            ' A successful install turns IsOn on for program 13.
                            Assert.True(CBool(Data.Query("SELECT IsOn FROM ProgramFiles WHERE ProgramID = 13")))
                            Assert.True(File.Exists(Path.Combine(install, "Error", "14_Справочник.zip")))
                            ' The failure is appended to Error's Прочти.txt, and its last line
                            ' ends with "File: " and the zip's path in the install folder.
                            Assert.EndsWith("File: " & Path.Combine(install, "14_Справочник.zip"), File.ReadAllLines(Path.Combine(install, "Error", "Прочти.txt")).Last)
                            ' Only the zip with no matching program stays in the install folder;
                            ' the other two were moved to OK or Error.
                            Assert.Equal({"99_Нет.zip"}, Directory.GetFiles(install, "*.zip").Select(Function(f) Path.GetFileName(f)))
                        End Sub)
    End Sub

    <Fact>
    Public Sub Update_ANewerCatalogZipInTheDistributionIsFoundAndInstalled()
        ' With App.Update.IsViewMessage False the update runs without asking, so no dialog blocks
        ' the test.
        Data.Query("UPDATE [Program Parameters] SET ParameterValue = 'False' WHERE Parameter = 'App.Update.IsViewMessage'")
        Dim source As String = Path.Combine(Data.Folder, "catalog")
        Directory.CreateDirectory(source)
        File.WriteAllText(Path.Combine(source, "Новое.txt"), "")
        ' The 0002 prefix matches App.Update.ProgramID, which is 2 in the test data.
        Dim zip As String = Path.Combine(Data.Folder, "Distrib", "0002_Каталог программ.zip")
        Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(zip, source, True, "")
        File.Copy(zip, Path.Combine(Data.Folder, Path.GetFileName(zip)))
        ' The copy in Data.Folder is dated 1 January 2020, older than the distribution's zip, so
        ' an update is found.
        File.SetLastWriteTime(Path.Combine(Data.Folder, Path.GetFileName(zip)), #1/1/2020#)
        Dim catalogID As Integer = Config.GetValue("App.Update.ProgramID", GetType(Integer), False)
        Assert.True(Setup.IsUpdateExists(catalogID))
        Assert.True(Setup.IsUpdateApplication(catalogID))
        ' After the update the local zip is as new as the distribution's, so no update is found
        ' any more.
        Assert.False(Setup.IsUpdateExists(catalogID))
        ' Новое.txt, the only file in the zip, is now in Data.Folder, which shows the zip was
        ' unpacked there.
        Assert.True(File.Exists(Path.Combine(Data.Folder, "Новое.txt")))
    End Sub

    <Fact>
    Public Sub Installer_ListsTheProgramsOfTheInstallZips_AndCopiesTheCatalogRenamed()
        Dim source As String = Path.Combine(Data.Folder, "setup")
        Directory.CreateDirectory(source)
        For Each name As String In {"Установить Блокнот.exe", "Установить Блокнот.exe.config", "Библиотека.dll"}
            File.WriteAllText(Path.Combine(source, name), name)
        Next
        ' A Setting folder, which the installer leaves out.
        Directory.CreateDirectory(Path.Combine(source, "Setting"))
        File.WriteAllText(Path.Combine(source, "Setting", "Старые.txt"), "")
        ' The folder formSetup is expected to offer as its output folder.
        Dim target As String = Path.Combine(Data.Folder, "user", "Каталог")
        ' Of the two zips only 0013 matches a program, so the label shows Блокнот alone.
        WithInstallZips({"0013_Блокнот.zip", "0099_Нет.zip"},
                        Sub()
                            Using frm As New formSetup
                                frm.Show()
                                Assert.Equal("Блокнот", frm.LabelProductName.Text)
                                Assert.Equal(target, frm.FolderOUT.Text)
                                ' CatalogCopyFolder is called directly with Setting excluded.
                                frm.CatalogCopyFolder(source, frm.FolderOUT.Text, {"Setting"})
                            End Using
                        End Sub)
        ' Ordinal order puts "Libs" (L, 0x4C) before "Каталог" (К, 0x41A) whatever the culture;
        ' Установить Блокнот.exe and its .config are renamed, the dll goes under Libs, and nothing
        ' from Setting is copied.
        Assert.Equal({"Libs/Библиотека.dll", "Каталог программ от selsato.exe", "Каталог программ от selsato.exe.config"},
                     Directory.GetFiles(target, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(target.Length + 1)).OrderBy(Function(f) f, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub LogViewer_ShowsTheRowsMyLogWrote()
        ' StartLog writes its own row, so the grid has three rows, newest first: Вторая, Первая,
        ' StartLog.
        MyLog.StartLog()
        MyLog.AddLog(TraceEventType.Warning, "Проверка", "Первая")
        MyLog.AddLog(TraceEventType.Warning, "Проверка", "Вторая")
        Using frm As New SettingForm
            frm.Show()
            Dim grid As DataGridView = frm.LogStat1.DataGridView1
            Assert.Equal({"Вторая", "Первая", "StartLog"},
                         grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(frm.LogStat1.LogNoteDataGridViewTextBoxColumn.Index).Value))
        End Using
    End Sub

    <Fact>
    Public Sub Admin_SettingsFileOpensInAccess_CatalogShortcutTakesTheDialogsName()
        ' An msaccess.exe ahead on PATH that records its arguments as the explorer stand-in does.
        Dim bin As String = Path.Combine(Data.Folder, "bin")
        Directory.CreateDirectory(bin)
        ' A shell script named msaccess.exe that appends the same "date time arguments" line
        ' Started reads, to msaccess.log in $HOME.
        File.WriteAllText(Path.Combine(bin, "msaccess.exe"), "#!/bin/sh" & vbLf & "echo ""$(date '+%F %T') $*"" >> ""$HOME/msaccess.log""" & vbLf)
        ' Without the execute bit the script could not be started by name.
        Process.Start("chmod", "+x " & Path.Combine(bin, "msaccess.exe")).WaitForExit()
        ' Putting bin first on PATH makes this msaccess.exe the one found.
        Data.SetEnvironment("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The settings item must open the settings database itself, so its path is the whole
        ' argument.
        Assert.Equal(Data.Database, Started(Catalog().MenuFileSetting, "msaccess.log"))
        Using frm As New CreateShortcut
            frm.Show()
            ' The name typed in the dialog becomes the .lnk's file name on the Desktop.
            frm.ShortcutName.Text = "Мой каталог"
            TestData.Answering(Sub() frm.OK_Button.PerformClick())
        End Using
        ' Contains rather than a fixed index, so the order of the shortcut's lines does not
        ' matter; the target is App.exe in the folder of Setup.File_Exe.
        Assert.Contains("TargetPath=" & Path.GetDirectoryName(Setup.File_Exe) & "\App.exe", File.ReadAllLines(Path.Combine(Data.Folder, "Desktop", "Мой каталог.lnk")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dropping the default MainForm here means the next test's Catalog builds a new form.
        My.MyProject.Forms.MainForm = Nothing
        Data.Dispose()
    End Sub
End Class
