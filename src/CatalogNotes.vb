' On load, shows a splash-screen status line and builds the path of start.rtf under Documents
' beside the executable, logging any exception.
Imports System.IO
Imports psHtmlCMS.Common
Imports System.ComponentModel
Public Class CatalogNotes

    ''' <summary>
    ''' Joins the executable's directory, \Documents\ and the name without checking that the file
    ''' exists.
    ''' </summary>
    Default ReadOnly Property strPath(ByVal fileName As String) As String
        Get
            Return System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\Documents\" & fileName
        End Get
    End Property


    Private Sub CatalogControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            formSplashScreen.PrintStatusInfo("Загрузка новостей ...")
            Dim strFilePath As String = Me.strPath("start.rtf")
            Dim bFileExists As Boolean = File.Exists(strFilePath)
        Catch ex As Exception
            MyLog.AddLog(ex, "Ошибка")
        End Try
    End Sub

End Class
