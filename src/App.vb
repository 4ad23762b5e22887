Imports System.IO

''' <summary>
''' The catalog's user folders, the chosen working versions of the programs and the favourites
''' kept on disk.
''' </summary>
Public Class App

    Public Enum FolderType
        CatalogApplications
        Рабочие_версии
    End Enum

    Public Enum CatalogSetting
        Выбранные_программы
    End Enum

    ''' <summary>ProgramID to the chosen version: "0" is the updated version, else the file to start.</summary>
    Public Shared SelectedProgram As New Hashtable

    ''' <summary>The folder of that type in the user folder (App.UserFolder), created when missing; IsOpen opens it.</summary>
    Public Shared Function Folder(ByVal Type As FolderType, ByVal IsOpen As Boolean) As String
        Folder = Path.Combine(Setup.CatalogGetFolder("App.UserFolder"), Type.ToString.Replace("_", " "))
        Directory.CreateDirectory(Folder)
        If IsOpen Then Process.Start("explorer.exe", Folder)
    End Function

    Private Shared Function SettingFile(ByVal Setting As CatalogSetting) As String
        Return Path.Combine(Setup.CatalogGetFolder("App.UserFolder"), Setting.ToString & ".txt")
    End Function

    ''' <summary>Writes the table as "key=value" lines.</summary>
    Public Shared Sub SaveSetting(ByVal Setting As CatalogSetting, ByVal Values As Hashtable)
        Directory.CreateDirectory(Path.GetDirectoryName(SettingFile(Setting)))
        File.WriteAllLines(SettingFile(Setting), (From entry As DictionaryEntry In Values Select CStr(entry.Key & "=" & entry.Value)).ToArray)
    End Sub

    ''' <summary>Adds the saved lines to the table; a choice already in it is kept. Numeric keys are read back as numbers.</summary>
    Public Shared Sub ReadSetting(ByVal Setting As CatalogSetting, ByVal Values As Hashtable)
        If Not File.Exists(SettingFile(Setting)) Then Exit Sub
        For Each line As String In File.ReadAllLines(SettingFile(Setting))
            Dim part() As String = line.Split({"="c}, 2)
            Dim key As Object = If(IsNumeric(part(0)), CInt(part(0)), part(0))
            If part.Length = 2 AndAlso Not Values.Contains(key) Then Values(key) = part(1)
        Next
    End Sub

    ''' <summary>The program's working versions: the folders "Text ..." in the working-versions folder.</summary>
    Public Shared Function GetAllVersion(ByVal Prog As MyPrograms.ProgramFilesRow) As String()
        Return Directory.GetDirectories(Folder(FolderType.Рабочие_версии, False), Prog.Text & " *")
    End Function

    ''' <summary>The program's file (the name of FileApp) in PathFile or below it; "" when it is not there.</summary>
    Public Shared Function FindFileByName(ByVal FileApp As String, ByVal PathFile As String) As String
        Dim name As String = FileApp.Split("\"c, "/"c).Last
        Return If(Directory.GetFiles(PathFile, name, SearchOption.AllDirectories).FirstOrDefault, "")
    End Function

    ''' <summary>"Text yyyy.MM.dd" after the date of the installed zip; "" when it is not installed.</summary>
    Public Shared Function GetProgramNameWithVersion(ByVal Prog As MyPrograms.ProgramFilesRow) As String
        Dim zip As String = Setup.GetZipFileName(Prog)
        If Prog.IsFileZipNull OrElse Not File.Exists(zip) Then Return ""
        Return Prog.Text & " " & File.GetLastWriteTime(zip).ToString("yyyy.MM.dd")
    End Function

    ''' <summary>The installed folder of the program, whose name starts with its AdID.</summary>
    Public Shared Function GetFolderWithID(ByVal Prog As MyPrograms.ProgramFilesRow) As String
        Return ProgramList.Program_OutFolder(Prog)
    End Function

    Private Shared Function FavoriteFile(ByVal Flag As Integer) As String
        Return Path.Combine(Setup.CatalogGetFolder("App.UserFolder"), "Избранное_" & Flag & ".mdb")
    End Function

    ''' <summary>Keeps a copy of the settings file, and so of its favourites, in the user folder.</summary>
    Public Shared Sub SaveFavorite(ByVal Flag As Integer)
        Directory.CreateDirectory(Path.GetDirectoryName(FavoriteFile(Flag)))
        File.Copy(My.Settings.DatabaseName, FavoriteFile(Flag), True)
    End Sub

    ''' <summary>Puts the favourites of that copy back into the settings file.</summary>
    Public Shared Sub RestoreFavorite(ByVal Flag As Integer)
        Config.UpdateFavorite(My.Settings.DatabaseName, FavoriteFile(Flag))
    End Sub

End Class
