' Routes log entries either to the Windows event log through My.Application.Log or to a database
' table through Program_LogTableAdapter, chosen by the shared AppLogWindows value. StartLog should
' run first: it reads "App.Log.Windows" from configuration, attaches an event log listener when
' the value is "true", and writes an opening entry. Both AddLog overloads test the same field, and
' a value other than "true" or "false" writes nothing. GetTextRow is a separate helper that turns
' a grid row into header-and-value text.
Imports Microsoft.win32
Imports system.io
Imports System.Diagnostics
Imports System.Reflection
Public Class MyLog
    ''' <summary>
    ''' Starts as "off", so AddLog calls made before StartLog write nothing.
    ''' </summary>
    Public Shared AppLogWindows As String = "off"

    Public Shared Function StartLog() As Boolean
        AppLogWindows = galdelix.Win.Config.GetValue("App.Log.Windows", GetType(String), False)
        ' The listener takes the assembly name as its event source.
        If AppLogWindows = "true" Then My.Application.Log.TraceSource.Listeners.Add(New EventLogTraceListener(My.Application.Info.AssemblyName))
        AddLog(TraceEventType.Information, "Открытие программы", "StartLog")
    End Function

    Public Shared Function AddLog(ByVal TypeID As System.Diagnostics.TraceEventType, ByVal LogCaption As String, ByVal LogNote As String) As Boolean
        Try
            ' Errors are swallowed here, so logging never throws to the caller.
            If AppLogWindows = "true" Then
                ' Caption and note become one entry, split by a newline.
                My.Application.Log.WriteEntry(LogCaption + vbNewLine + LogNote, TypeID)
            ElseIf AppLogWindows = "false" Then
                SaveLogFile(TypeID, LogCaption, LogNote)
            End If
        Catch ex As Exception
        End Try
    End Function

    Public Shared Function SaveLogFile(ByVal LogStatusID As System.Diagnostics.TraceEventType, ByVal LogCaption As String, ByVal LogNote As String) As Boolean
        Try
            Using adaptet As New DataSetLOGTableAdapters.Program_LogTableAdapter
                ' Gives "DOMAIN\HOST" style text.
                Dim ComputerName As String = System.Environment.UserDomainName.ToString + "\" + System.Environment.MachineName.ToString
                Dim UserName As String = System.Environment.UserName().ToString
                Dim AppName As String = My.Application.Info.AssemblyName
                ' The title column is always written empty.
                Dim AppTitle As String = ""
                adaptet.Insert(ComputerName, UserName, AppName, Now, AppTitle, LogCaption, LogStatusID, LogNote)
            End Using
        Catch ex As Exception
        End Try
    End Function

    Public Shared Function AddLog(ByVal exc As Exception, Optional ByVal LogCaption As String = "Ошибка") As Boolean
        Try
            If AppLogWindows = "true" Then
                My.Application.Log.WriteException(exc, TraceEventType.Critical, exc.StackTrace)
            ElseIf AppLogWindows = "false" Then
                ' The note is the message, a space, then the stack trace.
                SaveLogFile(TraceEventType.Critical, LogCaption, exc.Message + " " + exc.StackTrace)
            End If
        Catch ex As Exception
            ' Unlike the other overload, a failure here shows a message box.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A negative row index returns "". Each non-empty cell adds "Header: ", then each non-empty
    ''' line cut to 300 characters plus a newline, so "a", "", "b" under "Name" gives "Name: a" and
    ''' "b" on separate lines.
    ''' </summary>
    Public Shared Function GetTextRow(ByVal g As DataGridView, ByVal r As Integer) As String
        GetTextRow = ""
        If r >= 0 Then
            Dim cell As DataGridViewCell
            For Each cell In g.Rows(r).Cells
                If Not cell.Value Is Nothing Then
                    If Not IsDBNull(cell.Value) Then
                        If Not cell.Value.ToString = "" Then
                            GetTextRow &= g.Columns(cell.ColumnIndex).HeaderText & ": "
                            Dim strC As String = CType(cell.Value, String)
                            For Each line As String In System.Text.RegularExpressions.Regex.Split(strC, vbNewLine)
                                If Not line = "" Then GetTextRow &= Left(line, 300) & vbNewLine
                            Next line
                        End If
                    End If
                End If
            Next cell
        End If
    End Function
End Class
