Imports MyProgramsTableAdapters

''' <summary>The settings database through the program's adapters, Config and MyLog.</summary>
<Collection("Program")>
Public Class DataLayerTests
    Implements IDisposable

    ''' <summary>
    ''' A new TestData per test; these tests do not call CopyDistribution and work on the database
    ''' alone.
    ''' </summary>
    Private ReadOnly Data As New TestData

    <Fact>
    Public Sub Favourites_AddPutsTheNewOneFirst_DeleteTakesItOut()
        Using ta As New ProgramFilesTableAdapter
            ' In the test data Склад (12) is the only favourite.
            Assert.Equal({12}, TestData.FavoriteIDs(ta))
            ta.FavoriteUpdateALL()
            ta.FavoriteAddProgram(13)
            ' The added program is put first, so 12 moves to FavoritePos 2.
            Assert.Equal({13, 12}, TestData.FavoriteIDs(ta))
            ' Data.Query returns the column as Long here, hence 2L.
            Assert.Equal(2L, Data.Query("SELECT FavoritePos FROM ProgramFiles WHERE ProgramID = 12"))
            ta.FavoriteDeleteProgram(13)
            Assert.Equal({12}, TestData.FavoriteIDs(ta))
            ' The query returns the GroupID only when the group exists, so a result of 1 shows
            ' GetFavoriteID names an existing group, group 1.
            Assert.Equal(1L, Data.Query("SELECT GroupID FROM ProgramGroups WHERE GroupID = " & ta.GetFavoriteID))
        End Using
    End Sub

    <Fact>
    Public Sub Programs_ByIDByAdIDAndByMenu()
        Using ta As New ProgramFilesTableAdapter
            ' GetProgramByID gives a table; an unknown ID gives an empty one, so (0) would throw
            ' there.
            Dim row As MyPrograms.ProgramFilesRow = ta.GetProgramByID(12)(0)
            Assert.Equal("Склад", row.Text)
            Assert.Equal(10, row.ParentID)
            Assert.False(row.IsWebProgNull)
            Assert.True(ta.GetProgramByID(13)(0).IsWebProgNull)
            Assert.Equal(0, ta.GetProgramByID(999).Count)
            Assert.Equal(2, ta.GetProgramByAddID(2)(0).ProgramID)
            Dim menu As New MyPrograms.ProgramFilesDataTable
            ta.Fill(menu, 10)
            ' Fill with parent 10 gives the programs of that group in this order: 2, 12, 13, 14.
            Assert.Equal({2, 12, 13, 14}, menu.Select(Function(r) r.ProgramID).ToArray)
            Assert.False(ta.GetProgramByID(13)(0).IsOn)
            ' The new value comes first and the program ID second.
            ta.UpdateIsOn(True, 13)
            Assert.True(ta.GetProgramByID(13)(0).IsOn)
        End Using
    End Sub

    <Fact>
    Public Sub Folders_FoundByID_ParametersByName()
        Using ta As New ProgramFoldersTableAdapter
            Dim folders As New MyPrograms.ProgramFoldersDataTable
            ta.Fill(folders)
            ' FindByFolderID looks up the primary key and gives Nothing for an absent ID;
            ' {DISTRIB_BY_IP} is a placeholder that Setup.GetFileName replaces.
            Assert.Equal("{DISTRIB_BY_IP}", folders.FindByFolderID(3).Folder)
            Assert.Null(folders.FindByFolderID(99))
        End Using
        Using ta As New DataSetArcTableAdapters.Program_ParametersTableAdapter
            Dim servers As DataSetArc.Program_ParametersDataTable = ta.GetData("Servers")
            Assert.Equal("WORKGROUP\fileserver", servers(0).ParameterValue)
        End Using
    End Sub

    <Fact>
    Public Sub Config_ConvertsToTheTypeAsked_AbsentKeyIsNothing()
        ' GetValue converts the stored text to the type asked for, and a missing key gives Nothing
        ' instead of an error.
        Assert.Equal(2, Config.GetValue("App.Update.ProgramID", GetType(Integer), False))
        Assert.Equal(True, Config.GetValue("App.Update.IsViewMessage", GetType(Boolean), False))
        ' Only the text from the fourth character on is compared.
        Assert.Equal("backup", Mid(Config.Parameter("App.Backup.Password"), 4))
        Assert.Null(Config.GetValue("App.NoSuchKey", GetType(String), False))
    End Sub

    <Fact>
    Public Sub Log_AddLogWritesAProgramLogRow()
        ' StartLog adds a row of its own, so the table holds 2 rows, and Rows(0) is the AddLog row
        ' because Fill returns the newest first.
        MyLog.StartLog()
        MyLog.AddLog(TraceEventType.Warning, "Проверка", "Текст записи")
        Using ta As New DataSetLOGTableAdapters.Program_LogTableAdapter
            Dim log As New DataSetLOG
            ta.Fill(log.Program_Log)
            Dim row As DataRow = log.Program_Log.Rows(0)
            Assert.Equal("Проверка", row("LogCaption"))
            Assert.Equal("Текст записи", row("LogNote"))
            Assert.Equal(Environment.UserName, row("LogUser"))
            Assert.Equal(2, log.Program_Log.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateFavorite_CarriesTheOldFavouritesAndAddsTheGivenPrograms()
        Dim newFile As String = Data.MakeDatabase("New.mdb")
        Using ta As New ProgramFilesTableAdapter
            ta.FavoriteDeleteProgram(12)
            ta.FavoriteAddProgram(13)
        End Using
        ' UpdateFavorite fills the new file with the old file's favourites plus the IDs given as
        ' strings, so {13} and "2" give {2, 13}.
        Config.UpdateFavorite(newFile, Data.Database, {"2"})
        Using ta As New ProgramFilesTableAdapter
            ' The adapter is pointed at the new file, so its favourites are read from there.
            ta.Connection.ConnectionString = Config.GetConnectionString(newFile)
            Assert.Equal({2, 13}, TestData.FavoriteIDs(ta))
        End Using
    End Sub

    <Fact>
    Public Sub Roles_AGroupEntryPassesForTheUsersGroupOnly_AnExclusionDenies()
        ' id -gn prints the name of the current user's primary group.
        Dim info As New ProcessStartInfo("id", "-gn") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim group As String
        Using p As Process = Process.Start(info)
            group = p.StandardOutput.ReadToEnd.Trim
        End Using
        ' Entries are separated by semicolons, and one matching entry is enough.
        Assert.True(galdelix.Win.Roles.VerifyRole("no-such-group;" & group, ""))
        Assert.False(galdelix.Win.Roles.VerifyRole("no-such-group", ""))
        ' "*" would admit everyone, but "<>" before the user's group excludes it, and the
        ' exclusion wins.
        Assert.False(galdelix.Win.Roles.VerifyRole("*;<>" & group, ""))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Data.Dispose()
    End Sub
End Class
