Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports System.text.RegularExpressions

Public Class RegistryUtilities
    ''' <summary>
    ''' A rename is a copy followed by deleting the old tree, so both keys exist until the delete;
    ''' a copy that fails leaves the old tree in place.
    ''' </summary>
    Public Shared Function RenameSubKey( _
        ByVal parentKey As RegistryKey, _
        ByVal subKeyName As String, _
        ByVal newSubKeyName As String) As Boolean

        Try
            If Not CopyKey(parentKey, subKeyName, newSubKeyName) Then Return False
            parentKey.DeleteSubKeyTree(subKeyName)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function CopyKey( _
        ByVal parentKey As RegistryKey, _
        ByVal keyNameToCopy As String, _
        ByVal newKeyName As String) As Boolean

        Try
            ' parentKey must be opened writable. CreateSubKey opens an existing key, so copying
            ' onto one merges: same-named values are overwritten and others kept.
            Using destinationKey As RegistryKey = parentKey.CreateSubKey(newKeyName), sourceKey As RegistryKey = parentKey.OpenSubKey(keyNameToCopy)
                Return RecurseCopyKey(sourceKey, destinationKey)
            End Using
        Catch ex As Exception

            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function RecurseCopyKey( _
        ByVal sourceKey As RegistryKey, _
        ByVal destinationKey As RegistryKey) As Boolean

        RecurseCopyKey = True
        Try
            ' Copy all the values from source to destination

            For Each valueName As String In sourceKey.GetValueNames()
                ' ExpandString values are read unexpanded, so their variables are written as they
                ' are.
                Dim objValue As Object = sourceKey.GetValue(valueName, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
                Dim valKind As RegistryValueKind = sourceKey.GetValueKind(valueName)
                ' Passing the kind keeps the original type, such as DWord or MultiString, instead
                ' of letting SetValue infer one.
                destinationKey.SetValue(valueName, objValue, valKind)
            Next

            ' Copy (recurse) all subkeys
            For Each sourceSubKeyName As String In sourceKey.GetSubKeyNames()
                Using sourceSubKey As RegistryKey = sourceKey.OpenSubKey(sourceSubKeyName), destSubKey As RegistryKey = destinationKey.CreateSubKey(sourceSubKeyName)
                    ' Each level catches its own errors, so a failing subkey is reported and its
                    ' siblings are still copied; the copy as a whole then gives False.
                    If Not RecurseCopyKey(sourceSubKey, destSubKey) Then RecurseCopyKey = False
                End Using
            Next
        Catch exception As Exception
            MsgBox(exception.Message)
            Return False
        End Try
    End Function
End Class
