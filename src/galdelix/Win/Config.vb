Imports System.IO

Namespace galdelix.Win
''' <summary>
''' The catalog's settings: the App.* values of the Program Parameters table, the connection
''' string of a settings file, and the favourites carried from one settings file to another.
''' </summary>
Public Class Config

    ''' <summary>The key's ParameterValue as ValueType; Nothing when the key is absent.</summary>
    Public Shared Function GetValue(ByVal Key As String, ByVal ValueType As System.Type, ByVal Flag As Boolean) As Object
        Using ta As New DataSetArcTableAdapters.Program_ParametersTableAdapter
            Dim dt As DataSetArc.Program_ParametersDataTable = ta.GetData(Key)
            If dt.Count = 0 Then Return Nothing
            Return Convert.ChangeType(dt(0).ParameterValue, ValueType)
        End Using
    End Function

    Public Shared Function Parameter(ByVal Key As String) As String
        Return GetValue(Key, GetType(String), False)
    End Function

    ''' <summary>The connection string of settings file Name; "" gives the first settings file.</summary>
    Public Shared Function GetConnectionString(ByVal Name As String) As String
        If Name = "" Then Name = FillCombobox.GetFirstFileSetting
        Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Persist Security Info=True", Name)
    End Function

    ''' <summary>
    ''' FileIn is a new settings file that is about to replace FileOut: it gets the favourites of
    ''' FileOut, when that exists, in their order, and the programs ProgramIDs as new favourites.
    ''' </summary>
    Public Shared Sub UpdateFavorite(ByVal FileIn As String, ByVal FileOut As String, Optional ByVal ProgramIDs() As String = Nothing)
        Using taNew As New MyProgramsTableAdapters.ProgramFilesTableAdapter, taOld As New MyProgramsTableAdapters.ProgramFilesTableAdapter
            taNew.Connection.ConnectionString = GetConnectionString(FileIn)
            Dim favorites As New MyPrograms.ProgramFilesDataTable
            If File.Exists(FileOut) Then
                taNew.FillByFavorite(favorites)
                For Each row As MyPrograms.ProgramFilesRow In favorites
                    taNew.FavoriteDeleteProgram(row.ProgramID)
                Next
                taOld.Connection.ConnectionString = GetConnectionString(FileOut)
                taOld.FillByFavorite(favorites)
                ' The last favourite is added first, so that each next one goes before it.
                For i As Integer = favorites.Count - 1 To 0 Step -1
                    taNew.FavoriteUpdateALL()
                    taNew.FavoriteAddProgram(favorites(i).ProgramID)
                Next
            End If
            If ProgramIDs IsNot Nothing Then
                For Each ProgramID As String In ProgramIDs
                    taNew.FavoriteUpdateALL()
                    taNew.FavoriteAddProgram(ProgramID)
                Next
            End If
        End Using
    End Sub

End Class
End Namespace
