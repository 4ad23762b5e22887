' Stand-in for the Windows Script Host object library (WScript.Shell, wshom.ocx), which is not on
' this machine. A shortcut here is a text file of "Name=Value" lines at the .lnk path.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Class WshShellClass

        ''' <summary>The folder of that name; "Desktop" is the user's desktop.</summary>
        Public ReadOnly Property SpecialFolders(ByVal Name As Object) As String
            Get
                Return Environment.GetFolderPath(If(Name = "Desktop", Environment.SpecialFolder.DesktopDirectory, [Enum].Parse(GetType(Environment.SpecialFolder), Name)))
            End Get
        End Property

        ''' <summary>The shortcut at PathLink, read from the file when it exists.</summary>
        Public Function CreateShortcut(ByVal PathLink As String) As IWshShortcut
            Return New IWshShortcut(PathLink)
        End Function

        Public Function ExpandEnvironmentStrings(ByVal Src As String) As String
            Return Environment.ExpandEnvironmentVariables(Src)
        End Function
    End Class

    Public Class IWshShortcut
        Private ReadOnly FullName As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property WindowStyle As Integer = 1
        Public Property Description As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property IconLocation As String = ""

        Friend Sub New(ByVal PathLink As String)
            FullName = PathLink
            If Not File.Exists(PathLink) Then Exit Sub
            For Each line As String In File.ReadAllLines(PathLink)
                Dim part() As String = line.Split({"="c}, 2)
                Dim field = GetType(IWshShortcut).GetProperty(part(0))
                If part.Length = 2 AndAlso field IsNot Nothing Then field.SetValue(Me, Convert.ChangeType(part(1), field.PropertyType))
            Next
        End Sub

        Public Sub Save()
            Directory.CreateDirectory(Path.GetDirectoryName(FullName.Replace("\"c, "/"c)))
            File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "Arguments=" & Arguments, "WindowStyle=" & WindowStyle,
                                          "Description=" & Description, "WorkingDirectory=" & WorkingDirectory, "IconLocation=" & IconLocation})
        End Sub
    End Class

End Namespace
