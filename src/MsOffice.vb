Imports Microsoft.Win32

''' <summary>The installed Microsoft Office programs, as the registry tells them.</summary>
Public Class MsOffice

    ''' <summary>The file version of the program (as "Access"); "" when it is not installed.</summary>
    Public Shared Function GetAppVersion(ByVal AppName As String) As String
        Dim exe As String = Setup.GetOfficeAppPath(AppName & ".Application", If(AppName = "Access", "MSACCESS.EXE", AppName & ".EXE"))
        If exe = "" OrElse Not IO.File.Exists(exe) Then Return ""
        Return If(FileVersionInfo.GetVersionInfo(exe).FileVersion, "")
    End Function

    ''' <summary>
    ''' Access's macro security for the current user: all macros run (VBAWarnings 1), or they are
    ''' off with a warning (2). Nothing is set while Access is not installed.
    ''' </summary>
    Public Shared Sub SetMacros(ByVal Enabled As Boolean)
        Dim version() As String = GetAppVersion("Access").Split("."c)
        If version.Length < 2 Then Exit Sub
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Office\" & version(0) & "." & version(1) & "\Access\Security")
            key.SetValue("VBAWarnings", If(Enabled, 1, 2), RegistryValueKind.DWord)
        End Using
    End Sub

End Class
