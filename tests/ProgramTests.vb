Imports System.IO
Imports MyProgramsTableAdapters

''' <summary>
''' The catalog's work on programs, on the sample distribution the build made: install and start,
''' update, working versions, favourites and chosen versions on disk, downloads, the catalog's
''' own update, and the rules these rest on.
''' </summary>
<Collection("Program")>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' A new TestData per test, filled with the sample distribution by the constructor.
    ''' </summary>
    Private ReadOnly Data As New TestData

    Public Sub New()
        Data.CopyDistribution()
    End Sub

    ''' <summary>
    ''' The row outlives the disposed adapter because it belongs to the returned table; an unknown
    ''' ID throws at (0).
    ''' </summary>
    Private Shared Function Program(ByVal ProgramID As Integer) As MyPrograms.ProgramFilesRow
        Using ta As New ProgramFilesTableAdapter
            Return ta.GetProgramByID(ProgramID)(0)
        End Using
    End Function

    <Fact>
    Public Sub Start_FirstCopiesAndUnpacksTheZipThenStartsTheProgram()
        ' Before the first start the program has no copy under Programs, so an update exists.
        Assert.True(Setup.IsUpdateExists(12))
        Assert.True(Setup.ProgActivate(Nothing, 12, True))
        Dim folder As String = Path.Combine(Data.Folder, "Programs", "0012_Склад")
        ' The program runs in its own process, so WaitForFile waits for its starts.txt, which
        ' records the arguments, including Склад.txt.
        Assert.True(TestData.WaitForFile(Path.Combine(folder, "starts.txt")))
        Assert.Contains("Склад.txt", File.ReadAllText(Path.Combine(folder, "starts.txt")))
        Assert.False(Setup.IsUpdateExists(12))
        ' The program's folder is the four-digit, zero-padded ID, an underscore and the name.
        Assert.Equal(folder, App.GetFolderWithID(Program(12)))
    End Sub

    <Fact>
    Public Sub Update_ANewerZipInTheFolderChosenByIPIsInstalled()
        Dim local As String = Path.Combine(Data.Folder, "Programs", "0013_Блокнот.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(local))
        File.Copy(Path.Combine(Data.Folder, "Distrib", "0013_Блокнот.zip"), local)
        ' Dating the local copy 2020 makes the distribution's zip newer, so an update is found.
        File.SetLastWriteTime(local, New Date(2020, 1, 1))
        Assert.True(Setup.IsUpdateExists(13))
        ' False installs the update without starting the program.
        Assert.True(Setup.ProgActivate(Program(13), 13, False))
        Assert.False(Setup.IsUpdateExists(13))
        Assert.True(File.Exists(Path.Combine(Data.Folder, "Programs", "0013_Блокнот", "program.exe")))
    End Sub

    <Fact>
    Public Sub Update_AFolderRowForThisComputersIPListedBeforeTheOthersLeavesThemFound()
        Dim byIP As String = FolderByIP()
        ' byIP ends in "/", so plain concatenation gives the zip's path.
        File.Copy(Path.Combine(Data.Folder, "Distrib", "0013_Блокнот.zip"), byIP & "0013_Блокнот.zip")
        ' Folder 2 is still found after the IP row placed before it.
        Assert.Equal(Path.Combine(Data.Folder, "Programs") & "/", Setup.GetFolder(2))
        Assert.Equal(byIP, Setup.DISTRIB_BY_IP)
        Assert.True(Setup.ProgActivate(Program(13), 13, False))
        Assert.True(File.Exists(Path.Combine(Data.Folder, "Programs", "0013_Блокнот", "program.exe")))
    End Sub

    <Fact>
    Public Sub Update_WithNoZipInTheFolderChosenByIPTheParentFoldersZipIsInstalledAndReported()
        ' The IP folder stays empty, so the zip must come from elsewhere.
        FolderByIP()
        Assert.True(Setup.ProgActivate(Program(13), 13, False))
        Assert.True(File.Exists(Path.Combine(Data.Folder, "Programs", "0013_Блокнот", "program.exe")))
    End Sub

    ''' <summary>An empty folder for this computer's IP, its row listed before the applications' folder (2).</summary>
    Private Function FolderByIP() As String
        ' A trailing "/" so folder and file names are joined by concatenation.
        Dim folder As String = Path.Combine(Data.Folder, "ByIP") & "/"
        Directory.CreateDirectory(folder)
        ' Row 2 is deleted and inserted again after row 7, so it is listed after it; the two ?
        ' parameters fill the Folder values in order.
        Data.Query("DELETE FROM ProgramFolders WHERE FolderID = 2")
        Data.Query("INSERT INTO ProgramFolders (FolderID, Folder, ClientIP1, ClientIP2) VALUES (7, ?, '1.0.0.0', '255.255.255.255'), (2, ?, '', '')",
                   folder, Path.Combine(Data.Folder, "Programs") & "/")
        Return folder
    End Function

    <Fact>
    Public Sub WorkingVersion_CopiedThroughItsFormIsOfferedOnTheCard_AndChosenThereStartsThatVersionsFile()
        Setup.ProgActivate(Nothing, 12, False)
        Dim row As MyPrograms.ProgramFilesRow = Program(12)
        ' The version folder is named from the program's name and the date of its zip as
        ' yyyy.MM.dd.
        Dim version As String = Path.Combine(App.Folder(App.FolderType.Рабочие_версии, False), App.GetProgramNameWithVersion(row))
        Assert.Equal("Склад " & IO.File.GetLastWriteTime(Setup.GetZipFileName(row)).ToString("yyyy.MM.dd"), Path.GetFileName(version))
        Using copy As New ProgramList_CopyProgram(row)
            copy.Show()
            ' OK on the copy form copies the installed program into that working-version folder.
            TestData.Answering(Sub() copy.ButOK.PerformClick())
        End Using
        Using host As New Form, list As New ProgramList
            host.Controls.Add(list)
            host.Show()
            list.SetProgramCaption(row)
            ' SetProgramCaption puts the program's card first in Panel_Caption.
            Dim card As ProgramInfo = list.Panel_Caption.Controls(0)
            card.NumberVersion.SelectedValue = Path.Combine(version, "program.exe")
            ' SelectedValue keeps only a value the list offers, so reading it back shows the
            ' copied version is on the card.
            Assert.Equal(Path.Combine(version, "program.exe"), card.NumberVersion.SelectedValue)
            card.ButExe.PerformClick()
        End Using
        ' App.SelectedProgram is shared state, so it is cleared before the assert can fail and
        ' leave a choice behind.
        App.SelectedProgram.Clear()
        Assert.True(TestData.WaitForFile(Path.Combine(version, "starts.txt")))
    End Sub

    <Fact>
    Public Sub WorkingVersion_OfAnAccessProgram_GetsAShortcutToTheCopiedDatabase()
        ' With msaccess.exe as FileApp, the working version's shortcut points to the copied
        ' database file, Склад.txt, not to an exe.
        Data.Query("UPDATE ProgramFiles SET FileApp = 'msaccess.exe' WHERE ProgramID = 12")
        Setup.ProgActivate(Nothing, 12, False)
        Dim row As MyPrograms.ProgramFilesRow = Program(12)
        Dim version As String = Path.Combine(App.Folder(App.FolderType.Рабочие_версии, False), App.GetProgramNameWithVersion(row))
        Using copy As New ProgramList_CopyProgram(row)
            copy.Show()
            TestData.Answering(Sub() copy.ButOK.PerformClick())
        End Using
        ' The shortcut takes the version folder's name.
        Assert.Equal("TargetPath=" & Path.Combine(version, "Склад.txt"), File.ReadAllLines(Path.Combine(Data.Folder, "Desktop", Path.GetFileName(version) & ".lnk"))(0))
    End Sub

    <Fact>
    Public Sub Favourites_SavedToDiskAndPutBack()
        ' Favourites of group 2 are saved to disk before being changed, then restored, which
        ' brings back {12}.
        App.SaveFavorite(2)
        Using ta As New ProgramFilesTableAdapter
            ta.FavoriteDeleteProgram(12)
            ta.FavoriteAddProgram(14)
        End Using
        App.RestoreFavorite(2)
        Assert.Equal({12}, TestData.FavoriteIDs)
    End Sub

    <Fact>
    Public Sub ChosenVersions_KeptBetweenRunsUnderTheirProgramID()
        ' Keys are program IDs and values an exe path or "0"; ReadSetting fills the table it is
        ' given.
        App.SaveSetting(App.CatalogSetting.Выбранные_программы, New Hashtable From {{12, "/x/program.exe"}, {13, "0"}})
        Dim read As New Hashtable
        App.ReadSetting(App.CatalogSetting.Выбранные_программы, read)
        Assert.Equal("/x/program.exe", read(12))
        Assert.Equal("0", read(13))
    End Sub

    <Fact>
    Public Sub ChosenVersion_StaysChosenWhenAnotherCardIsLoaded()
        Setup.ProgActivate(Nothing, 12, False)
        Dim version As String = Path.Combine(App.Folder(App.FolderType.Рабочие_версии, False), "Склад 2026.01.01")
        My.Computer.FileSystem.CopyDirectory(App.GetFolderWithID(Program(12)), version)
        ' "0" is saved as the choice for 12 before the list is made.
        App.SaveSetting(App.CatalogSetting.Выбранные_программы, New Hashtable From {{12, "0"}})
        Using list As New ProgramList
            ' Fills the list with the programs of group 10, each item's Tag holding its row.
            galdelix.Win.Programs.CreateListProgram(list.ListViewMenu, New ImageList, 10)
            Dim rows = list.ListViewMenu.Items.Cast(Of ListViewItem).Select(Function(item) CType(item.Tag, MyPrograms.ProgramFilesRow)).ToDictionary(Function(row) row.ProgramID)
            list.SetProgramCaption(rows(12))
            ' The version is chosen while Склад's card is shown; loading Блокнот's card next must
            ' not reset it, so Program_Start(12) starts the version.
            App.SelectedProgram(12) = Path.Combine(version, "program.exe")
            list.SetProgramCaption(rows(13))
            list.Program_Start(rows(12))
        End Using
        App.SelectedProgram.Clear()
        Assert.True(TestData.WaitForFile(Path.Combine(version, "starts.txt")))
    End Sub

    <Fact>
    Public Sub ChosenVersion_StaysWithItsProgram_WhenAProgramWithoutVersionsIsStartedFromTheCard()
        Setup.ProgActivate(Nothing, 12, False)
        Dim version As String = Path.Combine(App.Folder(App.FolderType.Рабочие_версии, False), "Склад 2026.01.01", "program.exe")
        My.Computer.FileSystem.CopyDirectory(App.GetFolderWithID(Program(12)), Path.GetDirectoryName(version))
        Using host As New Form, list As New ProgramList
            host.Controls.Add(list)
            host.Show()
            galdelix.Win.Programs.CreateListProgram(list.ListViewMenu, New ImageList, 10)
            Dim items = list.ListViewMenu.Items.Cast(Of ListViewItem).ToDictionary(Function(item) item.Text)
            list.SetProgramCaption(items("Склад").Tag)
            Dim card As ProgramInfo = list.Panel_Caption.Controls(0)
            card.NumberVersion.SelectedValue = version
            App.SelectedProgram(12) = version
            ' Блокнот is selected and its card loaded, so ButExe starts Блокнот and not the chosen
            ' Склад version.
            items("Блокнот").Selected = True
            list.SetProgramCaption(items("Блокнот").Tag)
            card.ButExe.PerformClick()
        End Using
        ' Read before Clear; a Hashtable gives Nothing for the absent key 13.
        Dim chosen As Object() = {App.SelectedProgram(12), App.SelectedProgram(13)}
        App.SelectedProgram.Clear()
        Assert.Equal({version, Nothing}, chosen)
    End Sub

    <Fact>
    Public Sub Download_OverHttpWithProgress_AndItsFailure()
        Dim port As Integer
        ' Port 0 lets the system pick a free port; the probe is stopped so the HttpListener can
        ' bind it.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim body As Byte() = File.ReadAllBytes(Path.Combine(Data.Folder, "Distrib", "0014_Справочник.zip"))
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' This server answers exactly one request and ends.
        Dim server = Threading.Tasks.Task.Run(Sub()
                                                  Dim context As Net.HttpListenerContext = listener.GetContext()
                                                  context.Response.ContentLength64 = body.Length
                                                  context.Response.OutputStream.Write(body, 0, body.Length)
                                                  context.Response.Close()
                                              End Sub)
        Dim target As String = Path.Combine(Data.Folder, "web", "0014.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Assert.True(Setup.DownloadFile("http://127.0.0.1:" & port & "/0014.zip", target))
        server.Wait()
        ' With the listener stopped, nothing answers the second download, so it fails and raises
        ' FileDownloadFailed.
        listener.Stop()
        Assert.Equal(body, File.ReadAllBytes(target))

        Dim failed As Exception = Nothing
        Dim downloader As New WebFileDownloader
        AddHandler downloader.FileDownloadFailed, Sub(ex) failed = ex
        Assert.False(downloader.DownloadFileWithProgress("http://127.0.0.1:" & port & "/0014.zip", target & "2"))
        Assert.NotNull(failed)
    End Sub

    ''' <summary>Serves Body to each request on a free loopback port until the listener it gives is stopped.</summary>
    Private Shared Function Serve(ByVal Body As Byte(), Optional ByVal Chunked As Boolean = False) As Net.HttpListener
        ' The prefix takes the probe's port before the probe is stopped.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/")
        probe.Stop()
        listener.Start()
        ' The loop serves until listener.Stop makes GetContext throw, caught by the outer Catch;
        ' the inner Catch keeps serving after a client drops.
        Threading.Tasks.Task.Run(Sub()
                                     Try
                                         Do
                                             Dim context As Net.HttpListenerContext = listener.GetContext()
                                             Try
                                                 ' Chunked sends no Content-Length, so the client
                                                 ' must read to the end of the stream.
                                                 context.Response.SendChunked = Chunked
                                                 If Not Chunked Then context.Response.ContentLength64 = Body.Length
                                                 context.Response.OutputStream.Write(Body, 0, Body.Length)
                                                 context.Response.Close()
                                             Catch ' the client went away
                                             End Try
                                         Loop
                                     Catch ' stopped
                                     End Try
                                 End Sub)
        Return listener
    End Function

    <Fact>
    Public Sub Download_FromAServerThatSendsNoLength_IsWrittenWhole()
        Dim body As Byte() = File.ReadAllBytes(Path.Combine(Data.Folder, "Distrib", "0014_Справочник.zip"))
        Dim target As String = Path.Combine(Data.Folder, "web", "0014.zip")
        Dim listener As Net.HttpListener = Serve(body, True)
        Assert.True(Setup.DownloadFile(listener.Prefixes.First & "0014.zip", target))
        listener.Stop()
        Assert.Equal(body, File.ReadAllBytes(target))
    End Sub

    <Fact>
    Public Sub DownloadInBackground_CompletesOrTellsOfItsFailureOrCancellationOnItsLabel()
        Dim body As Byte() = File.ReadAllBytes(Path.Combine(Data.Folder, "Distrib", "0014_Справочник.zip"))
        Dim listener As Net.HttpListener = Serve(body)
        Dim url As String = listener.Prefixes.First & "0014.zip"
        Dim target As String = Path.Combine(Data.Folder, "web", "0014.zip")
        Dim download = Function(cancel As Boolean) As String
                           Using form As New ZipProgressWebAsync
                               form.Show()
                               form.LoadUrlFile(url, target)
                               If cancel Then form.StopProcess()
                               ' Messages are pumped for up to 20 seconds while the worker is
                               ' busy; the DoEvents after the loop runs the completion posted to
                               ' the form's thread, which sets the label.
                               Dim until As Date = Now.AddSeconds(20)
                               Do While form.BackgroundWorker1.IsBusy AndAlso Now < until
                                   Application.DoEvents()
                               Loop
                               Application.DoEvents()
                               Return form.lblProgress.Text
                           End Using
                       End Function
        Assert.Equal("Загрузка файла завершена успешно!", download(False))
        Assert.Equal(body, File.ReadAllBytes(target))
        ' StopProcess right after the start cancels the download.
        Assert.Equal("Загрузка файла отменена!", download(True))
        listener.Stop()
        ' The listener is now stopped, so the third download fails.
        Assert.StartsWith("Ошибка при загрузке файла!", download(False))
    End Sub

    <Fact>
    Public Sub CatalogUpdate_TheUnpackedSettingsFileKeepsTheUsersFavourites()
        Dim source As String = Path.Combine(Data.Folder, "catalog")
        ' A new settings file is put into the zipped catalog and the user's favourites are changed
        ' to {14}; after unpacking, the favourites are still {14}.
        Data.MakeDatabase(Path.Combine(source, "App_Data", "Setting_LeaderSoft_35.mdb"))
        Dim zip As String = Path.Combine(Data.Folder, "catalog.zip")
        Call New ICSharpCode.SharpZipLib.Zip.FastZip().CreateZip(zip, source, True, "")
        Using ta As New ProgramFilesTableAdapter
            ta.FavoriteDeleteProgram(12)
            ta.FavoriteAddProgram(14)
        End Using
        Using progress As New ZipProgress
            Assert.True(progress.ExtractArchive(zip, Setup.GetPathApplication("")))
        End Using
        Assert.Equal({14}, TestData.FavoriteIDs)
    End Sub

    <Fact>
    Public Sub Unpack_AZipWrittenAsAStreamIsUnpackedWhole_AndItsShortFirstFolderIsTheRootFolder()
        ' Written to a pipe, the zip gives its sizes only after each file's data.
        Dim zip As String = Path.Combine(Data.Folder, "stream.zip")
        ' zipfile writing to a pipe cannot seek back, so each entry's sizes follow its data; the
        ' zip holds a 'db/' folder entry and 100000 'x'.
        Dim info As New ProcessStartInfo("python3", "-c ""import sys,zipfile; z=zipfile.ZipFile(sys.stdout.buffer, 'w', zipfile.ZIP_DEFLATED); z.writestr('db/', ''); z.writestr('db/big.txt', 'x' * 100000); z.close()""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info), file As FileStream = IO.File.Create(zip)
            p.StandardOutput.BaseStream.CopyTo(file)
        End Using
        Using progress As New ZipProgress
            Assert.True(progress.ExtractArchive(zip, Path.Combine(Data.Folder, "out")))
        End Using
        Assert.Equal(New String("x"c, 100000), File.ReadAllText(Path.Combine(Data.Folder, "out", "db", "big.txt")))
        ' The first entry's folder, db, is given as the root folder.
        Assert.Equal("db", ZipProgress.GetRootFolder(zip))
    End Sub

    <Fact>
    Public Sub FileNames_ResolveFolderProgramFolderVariablesIPFolderAndLastByName()
        ' ".\" resolves against the given folder, "~\" against StartupPath, %VAR% is expanded and
        ' {DISTRIB_BY_IP} is replaced; a wildcard gives the last match by name, a2.txt.
        Assert.Equal("/apps/x.exe", Setup.GetFileName("/apps/", ".\x.exe"))
        Assert.Equal(Application.StartupPath & "\x.exe", Setup.GetFileName("", "~\x.exe"))
        Environment.SetEnvironmentVariable("CATALOG_TEST", "/v")
        Assert.Equal("/v/x", Setup.GetFileName("", "%CATALOG_TEST%/x"))
        Setup.DISTRIB_BY_IP = "/ip/"
        Assert.Equal("/ip/x.zip", Setup.GetFileName("", "{DISTRIB_BY_IP}x.zip"))
        File.WriteAllText(Path.Combine(Data.Folder, "a1.txt"), "")
        File.WriteAllText(Path.Combine(Data.Folder, "a2.txt"), "")
        Assert.Equal(Path.Combine(Data.Folder, "a2.txt"), Setup.GetFileName("", Path.Combine(Data.Folder, "a*.txt")))
    End Sub

    <Fact>
    Public Sub Manifest_UpdateWhenTheDistributionIsNewerOrNotYetCopied()
        Dim distrib As String = Path.Combine(Data.Folder, "Distrib", "0012_Склад.zip")
        Dim local As String = Path.Combine(Data.Folder, "local.zip")
        ' A path differing only in case gives 0; a missing distribution gives -1; a missing local
        ' copy gives 1.
        Assert.Equal(0L, Setup.CompareManifest(distrib, distrib.ToUpper))
        Assert.Equal(-1L, Setup.CompareManifest(distrib & ".none", local))
        Assert.Equal(1L, Setup.CompareManifest(distrib, local))
        File.Copy(distrib, local)
        File.SetLastWriteTime(local, File.GetLastWriteTime(distrib).AddMinutes(1))
        ' A local copy one minute newer gives 0, and one a minute older gives 1.
        Assert.Equal(0L, Setup.CompareManifest(distrib, local))
        File.SetLastWriteTime(local, File.GetLastWriteTime(distrib).AddMinutes(-1))
        Assert.Equal(1L, Setup.CompareManifest(distrib, local))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Data.Dispose()
    End Sub
End Class
