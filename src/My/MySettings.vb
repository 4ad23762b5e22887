' Keeps the Jet OLEDB connection-string settings in step with the DatabaseName setting. When
' settings load, DatabaseName is set from FillCombobox.GetFirstFileSetting. That assignment raises
' PropertyChanged, and the handler then points DataDirectory at the executable's App_Data folder
' and rebuilds the connection strings from DatabaseName. Keys missing from the
' ConfigurationManager connection-strings section are registered first through
' AddConnectionStrings. Errors are shown in a message box, not thrown.
Imports galdelix.CApp
Imports galdelix.Win
Imports galdelix.TChars
Imports System.Math
Imports galdelix.CFiles
Imports galdelix.TStrings

Namespace My
    
    Partial Public NotInheritable Class MySettings
        Inherits System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Only a change to DatabaseName does work here. The settings items assigned below raise
        ''' PropertyChanged again under their own names, which fail this test, so the handler does
        ''' not recurse.
        ''' </summary>
        Private Sub Settings_PropertyChanged(ByVal sender As Object, _
            ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
            Handles Me.PropertyChanged
            Try
                If e.PropertyName = "DatabaseName" Then
                    ' CodeBase is a file URI. Uri.LocalPath turns it into a normal local path, whose
                    ' folder is taken.
                    Dim path As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
                    path = System.IO.Path.GetDirectoryName(New Uri(path).LocalPath)
                    AppDomain.CurrentDomain.SetData("DataDirectory", path & "\App_Data")

                    Dim Constrings As System.Configuration.ConnectionStringSettingsCollection = _
                        System.Configuration.ConfigurationManager.ConnectionStrings
                    ' {0} takes DatabaseName as given: base.mdb gives
                    ' Provider=Microsoft.Jet.OLEDB.4.0;Data Source=base.mdb;Persist Security
                    ' Info=True.
                    Dim StrConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Data Source={0};Persist Security Info=True"

                    ' The ConfigurationManager collection is checked by key, so the entry is added
                    ' there only once. Later changes only overwrite the settings item.
                    If Constrings.Item("My.MySettings.AccessConnectionString1") Is Nothing Then
                        AddConnectionStrings("My.MySettings.AccessConnectionString1", _
                                             String.Format(StrConnection, DatabaseName), "System.Data.OleDb")
                        MyBase.Item("AccessConnectionString1") = String.Format(StrConnection, DatabaseName)
                    Else
                        MyBase.Item("AccessConnectionString1") = String.Format(StrConnection, DatabaseName)
                    End If

                    If Constrings.Item("My.MySettings.LOGConnectionString") Is Nothing Then
                        Dim LOGfile As String = galdelix.Win.Setup.GetPathApplication("App_Data\LOG.mde")
                        AddConnectionStrings("My.MySettings.LOGConnectionString", _
                                             String.Format(StrConnection, DatabaseName), "System.Data.OleDb")
                        MyBase.Item("LOGConnectionString") = String.Format(StrConnection, DatabaseName)
                    Else
                        MyBase.Item("LOGConnectionString") = String.Format(StrConnection, DatabaseName)
                    End If
                    ConnectionString = String.Format(StrConnection, DatabaseName)
                End If
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "Setting.Settings_PropertyChanged")
            End Try
        End Sub

        Private Sub AddConnectionStrings(ByVal ConName As String, ByVal ConString As String, ByVal ConProvider As String)
            Try
                Dim ConSettings As New System.Configuration.ConnectionStringSettings(ConName, ConString, ConProvider)
                Dim collection As System.Configuration.ConnectionStringSettingsCollection = System.Configuration.ConfigurationManager.ConnectionStrings
                ' The collection loaded from configuration is read-only, and Add on it throws. The
                ' private bReadOnly flag of its base class is therefore cleared through reflection
                ' just for the Add and set again after it.
                Dim t As Type = collection.[GetType]().BaseType
                Dim field As System.Reflection.FieldInfo = t.GetField("bReadOnly", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                field.SetValue(collection, False)
                System.Configuration.ConfigurationManager.ConnectionStrings.Add(ConSettings)
                field.SetValue(collection, True)
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "Setting.AddConnectionStrings")
            End Try
        End Sub

        Private Sub MySettings_SettingsLoaded(sender As System.Object, e As System.Configuration.SettingsLoadedEventArgs) Handles Me.SettingsLoaded
            DatabaseName = FillCombobox.GetFirstFileSetting
        End Sub

    End Class
End Namespace
