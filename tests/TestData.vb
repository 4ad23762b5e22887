Imports System.IO

''' <summary>
''' A fresh settings database for each test, made from the program's script in App_Data beside the
''' program (where it looks for it) with a temporary folder as its @AppDir, and the program pointed
''' at it through My.Settings. The user folder (App.UserFolder), HOME (where the stand-ins record)
''' and the desktop lie in the temporary folder too.
''' </summary>
Public Class TestData
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "catalog-test-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Database As String
    Private ReadOnly Kept As New Dictionary(Of String, String)

    Public Sub New()
        Database = MakeDatabase(Setup.GetPathApplication("App_Data/Setting_LeaderSoft_35.mdb"))
        My.Settings.DatabaseName = Database
        Setup.Folders.Clear()
        Setup.DISTRIB_BY_IP = Nothing
        Query("UPDATE [Program Parameters] SET ParameterValue = ? WHERE Parameter = ?", Path.Combine(Folder, "user"), "App.UserFolder")
        SetEnvironment("HOME", Folder)
        SetEnvironment("XDG_DESKTOP_DIR", Path.Combine(Folder, "Desktop"))
    End Sub

    ''' <summary>Sets an environment variable for the test; Dispose puts its value back.</summary>
    Public Sub SetEnvironment(ByVal Name As String, ByVal Value As String)
        If Not Kept.ContainsKey(Name) Then Kept(Name) = Environment.GetEnvironmentVariable(Name)
        Environment.SetEnvironmentVariable(Name, Value)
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

    ''' <summary>
    ''' Runs Action, answering each message box it shows with OK; gives their texts (Mono's message
    ''' box keeps its text in msgbox_text).
    ''' </summary>
    Public Shared Function Answering(ByVal Action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToArray
                                           texts.Add(box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                           box.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
            Action()
        End Using
        Return texts
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each variable In Kept
            Environment.SetEnvironmentVariable(variable.Key, variable.Value)
        Next
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
