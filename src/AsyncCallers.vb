' Declares delegate signatures whose methods return a result and also report a thread id through
' an Out parameter.
Imports System.Runtime.InteropServices

Public Delegate Function AsyncArcCaller(ByVal Folder1 As String, ByVal Folder2 As String, <Out()> ByRef threadId As Integer) As Long
''' <summary>
''' Same shape as AsyncArcCaller, but takes only one folder path.
''' </summary>
Public Delegate Function AsyncArcDeleteCaller(ByVal Folder2 As String, <Out()> ByRef threadId As Integer) As Long
Public Delegate Function AsyncFileCaller(ByVal Folder1 As String, ByVal Folder2 As String, <Out()> ByRef threadId As Integer) As ListView
Public Delegate Function AsyncMethodCaller(ByVal Arc1 As String, ByVal Arc2 As String, <Out()> ByRef threadId As Integer) As Boolean
