Imports System.IO

''' <summary>The settings files (App_Data\Setting*.mdb beside the program), sorted by name.</summary>
Public Class FillCombobox

    Private Shared Function FilesSetting() As String()
        Dim folder As String = galdelix.Win.Setup.GetPathApplication("App_Data")
        If Not Directory.Exists(folder) Then Return {}
        Dim files() As String = Directory.GetFiles(folder, "Setting*.mdb")
        Array.Sort(files, StringComparer.OrdinalIgnoreCase)
        Return files
    End Function

    ''' <summary>The full path of the first settings file; "" when there is none.</summary>
    Public Shared Function GetFirstFileSetting() As String
        Return If(FilesSetting.FirstOrDefault, "")
    End Function

    ''' <summary>Lists the settings files by name; SelectedValue is the chosen file's path.</summary>
    Public Shared Sub FillComboboxFilesSetting(ByVal Combo As ComboBox)
        Combo.DisplayMember = "Key"
        Combo.ValueMember = "Value"
        Combo.DataSource = FilesSetting.Select(Function(f) New KeyValuePair(Of String, String)(Path.GetFileName(f), f)).ToList
    End Sub

End Class
