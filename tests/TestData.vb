Imports System.IO

''' <summary>
''' A fresh settings database for each test, made from the program's script in App_Data beside the
''' program (where it looks for it) with a temporary folder as its @AppDir, and the program pointed
''' at it through My.Settings.
''' </summary>
Public Class TestData
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "catalog-test-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Database As String

    Public Sub New()
        Database = MakeDatabase(Setup.GetPathApplication("App_Data/Setting_LeaderSoft_35.mdb"))
        My.Settings.DatabaseName = Database
        Setup.Folders.Clear()
        Setup.DISTRIB_BY_IP = Nothing
    End Sub

    ''' <summary>A settings database made from the script (a name alone: in the temporary folder).</summary>
    Public Function MakeDatabase(ByVal Name As String) As String
        Dim file As String = Path.Combine(Folder, "App_Data", Name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.Delete(file)
        Dim script As String = Path.Combine(SourceFolder, "App_Data", "Setting.sql")
        Dim info As New ProcessStartInfo("sqlite3", String.Format("-cmd "".parameter set @AppDir \""'{0}/'\"""" ""{1}""", Folder, file)) With {
            .UseShellExecute = False, .RedirectStandardInput = True}
        Using p As Process = Process.Start(info)
            p.StandardInput.Write(IO.File.ReadAllText(script))
            p.StandardInput.Close()
            p.WaitForExit()
        End Using
        Return file
    End Function

    ''' <summary>The program's src folder, found above the test's output folder.</summary>
    Public Shared ReadOnly Property SourceFolder As String
        Get
            Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until Directory.Exists(Path.Combine(dir.FullName, "src", "App_Data"))
                dir = dir.Parent
            Loop
            Return Path.Combine(dir.FullName, "src")
        End Get
    End Property

    ''' <summary>Runs SQL on the database ("?" for the values) and gives the first column of the first row.</summary>
    Public Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database), cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, cn)
            For Each value As Object In Values
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = value})
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The favourites in their order, through the adapter given (by default, of the settings file).</summary>
    Public Shared Function FavoriteIDs(Optional ByVal ta As MyProgramsTableAdapters.ProgramFilesTableAdapter = Nothing) As Integer()
        Dim table As New MyPrograms.ProgramFilesDataTable
        Using own As New MyProgramsTableAdapters.ProgramFilesTableAdapter
            Call If(ta, own).FillByFavorite(table)
        End Using
        Return table.Select(Function(r) r.ProgramID).ToArray
    End Function

    ''' <summary>The sample distribution that the program's build made, copied into Distrib.</summary>
    Public Sub CopyDistribution()
        Dim built As String = Path.Combine(SourceFolder, "bin", "Debug", "net48", "Distrib")
        Directory.CreateDirectory(Path.Combine(Folder, "Distrib"))
        For Each zip As String In Directory.GetFiles(built, "*.zip")
            IO.File.Copy(zip, Path.Combine(Folder, "Distrib", Path.GetFileName(zip)))
        Next
    End Sub

    ''' <summary>Waits up to 20 s for a file that a started program writes.</summary>
    Public Shared Function WaitForFile(ByVal file As String) As Boolean
        For i As Integer = 1 To 100
            If IO.File.Exists(file) Then Return True
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
