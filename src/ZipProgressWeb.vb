Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Checksums
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO

Public Class ZipProgressWeb
    Private WithEvents _Downloader As New WebFileDownloader
    '**********************************************************************
    ' Load the files from website.
    '
    '************************************************
    Public Function LoadUrlFile(ByVal Url As String, ByVal FileName As String) As Boolean
        Dim ret As Boolean = False
        Try
            Dim dirfile As String = IO.Path.GetDirectoryName(FileName)
            If dirfile <> "" AndAlso Not IO.Directory.Exists(dirfile) Then
                IO.Directory.CreateDirectory(dirfile)
            End If
            ' Errors from the downloader or from creating the folder are shown in a message box,
            ' and False is returned.
            ret = _Downloader.DownloadFileWithProgress(Url, FileName)
        Catch ex As Exception
            MessageBox.Show("Ошибка: " + ex.Message)
        End Try
        Return ret
    End Function

    '****************************************************************************
    ' Methods Needed For The File Downloader Object to Update
    ' THe Progress Bar and Progress Label
    '
    '******************************************************
    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained

        'Set Progress Bar Maximum To Size Of File
        ProgBar.Value = 0
        ' Convert.ToInt32 throws OverflowException for sizes above Int32.MaxValue (about 2 GB). A
        ' server that sends no length gives -1, taken as 0.
        ProgBar.Maximum = Convert.ToInt32(Math.Max(iFileSize, 0))

    End Sub
    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete
        ProgBar.Value = ProgBar.Maximum
        lblProgress.Text = "Загрузка файла завершена!"
    End Sub

    Private Sub _Downloader_FileDownloadFailed(ByVal ex As System.Exception) Handles _Downloader.FileDownloadFailed

        lblProgress.Text = ex.Message

    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged

        ' Value must stay within 0..Maximum, or the progress bar throws
        ' ArgumentOutOfRangeException.
        ProgBar.Value = Convert.ToInt32(Math.Min(iNewProgress, ProgBar.Maximum))
        lblProgress.Text = WebFileDownloader.FormatFileSize(iNewProgress) & " of " & WebFileDownloader.FormatFileSize(ProgBar.Maximum) & " downloaded"
        ' DoEvents lets the bar and label repaint between progress events. It also handles other
        ' input, so the form can be used or closed meanwhile.
        Application.DoEvents()

    End Sub
End Class
