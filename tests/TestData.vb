Imports System.IO

''' <summary>
''' A fresh settings database for each test, made from the program's script in a temporary
''' folder (which is also its @AppDir), and the program pointed at it through My.Settings.
''' </summary>
Public Class TestData
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "catalog-test-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Database As String

    Public Sub New()
        Database = MakeDatabase("Setting_LeaderSoft_35.mdb")
        My.Settings.DatabaseName = Database
    End Sub

    ''' <summary>Another copy of the settings database in the same folder.</summary>
    Public Function MakeDatabase(ByVal Name As String) As String
        Dim file As String = Path.Combine(Folder, "App_Data", Name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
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

    ''' <summary>Runs SQL on the database and gives the first column of the first row.</summary>
    Public Function Query(ByVal Sql As String) As Object
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database), cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
