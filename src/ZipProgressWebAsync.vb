' Downloads a URL to a local file on a BackgroundWorker, showing percent progress in ProgressBar1
' and the outcome in lblProgress. LoadUrlFile passes the URL and file name to DoWork as a two-item
' array. DoWork reads the size from a first response, then streams the body to disk in chunks. It
' leaves "OK" or an exception message in e.Result for RunWorkerCompleted. StopProcess requests
' cancellation, which the copy loop polls.
Imports System.Net
Imports System.IO

Public Class ZipProgressWebAsync
    '**********************************************************************
    ' Load the files from website.
    '
    '************************************************
    Public Function LoadUrlFile(ByVal Url As String, ByVal FileName As String) As Boolean
        Dim ret As Boolean = False
        Try
            ' The folder of FileName, if it names one, is created if missing, so FileStream can
            ' create the file in it.
            Dim dirfile As String = IO.Path.GetDirectoryName(FileName)
            If dirfile <> "" AndAlso Not IO.Directory.Exists(dirfile) Then
                IO.Directory.CreateDirectory(dirfile)
            End If
            BackgroundWorker1.RunWorkerAsync(New Object() {Url, FileName})
        Catch ex As Exception
            MessageBox.Show("Ошибка: " + ex.Message)
        End Try
        ' Returns while the worker is still running, so the value is False. The outcome appears
        ' only later, through RunWorkerCompleted.
        Return ret
    End Function

    Private Sub btnTestDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Me.ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub backgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Cancelled and Error are tested before Result because reading e.Result after a cancel or
        ' an escaped DoWork exception throws. Most failures arrive as text in Result, since DoWork
        ' catches its own exceptions.
        If e.Cancelled Then
            Me.lblProgress.Text = "Загрузка файла отменена!"
        ElseIf e.Error IsNot Nothing Then
            Me.lblProgress.Text = "Ошибка при загрузке файла!"
        ElseIf e.Result = "OK" Then
            Me.lblProgress.Text = "Загрузка файла завершена успешно!"
        Else
            Me.lblProgress.Text = "Ошибка при загрузке файла! " & e.Result
        End If
    End Sub

    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim url As String
        Dim FileName As String
        Dim arg = DirectCast(e.Argument, Object())
        url = CStr(arg(0))
        FileName = CStr(arg(1))

        'determine the file size of the item you are downloading
        Try
            ' This first request only reads ContentLength, which is -1 when the server sends none,
            ' and is closed at once. The file itself comes from a second request through
            ' WebClient.
            Dim uri As New Uri(url)
            'Create a new WebRequest Object to the mentioned URL.
            Dim myHttpWebRequest As HttpWebRequest = DirectCast(WebRequest.Create(uri), HttpWebRequest)
            'The response object of WebRequest is assigned to a WebResponse variable.
            Dim myHttpWebResponse As HttpWebResponse = DirectCast(myHttpWebRequest.GetResponse(), HttpWebResponse)
            'Find the data size from the headers.
            Dim completeFileSize As Long = myHttpWebResponse.ContentLength
            myHttpWebResponse.Close()
            Dim totalDataRead As Long = 0

            Using client As New WebClient()
                Using stream As Stream = client.OpenRead(New Uri(url))
                    Using writeStream As Stream = New FileStream(FileName, FileMode.Create, FileAccess.Write, FileShare.None)
                        Dim bytesRead As Integer = 0
                        Dim b As Byte() = New Byte(81919) {}

                        ' Cancellation is checked before each 80 KB read. Returning disposes both
                        ' streams through Using, leaves the partial file, and with e.Cancel set
                        ' makes the completed handler report a cancel.
                        Do
                            If BackgroundWorker1.CancellationPending Then
                                e.Cancel = True
                                Return
                            End If
                            bytesRead = stream.Read(b, 0, b.Length)
                            writeStream.Write(b, 0, bytesRead)
                            totalDataRead += bytesRead
                            ' Percent is reported only when the size is known. For example, 40960
                            ' of 163840 bytes gives 25, and Min caps it at 100.
                            If completeFileSize > 0 Then
                                Dim iPercentProgress As Integer = CInt(Math.Min(CDbl(100), ((CDbl(totalDataRead) / CDbl(completeFileSize)) * CDbl(100))))
                                Me.BackgroundWorker1.ReportProgress(iPercentProgress)
                            End If
                        Loop While bytesRead <> 0

                        writeStream.Close()
                    End Using

                    stream.Close()
                End Using
            End Using
            e.Result = "OK"
        Catch ex As System.Exception
            ' Inside DoWork this only sets CancellationPending. e.Cancel stays False, so the
            ' completed handler shows the message in Result.
            If BackgroundWorker1.IsBusy = True AndAlso BackgroundWorker1.WorkerSupportsCancellation = True Then
                BackgroundWorker1.CancelAsync()
            End If
            e.Result = ex.Message
        End Try
    End Sub
    Public Sub StopProcess()
        ' CancelAsync throws unless WorkerSupportsCancellation is set. The download stops only
        ' when the loop next polls CancellationPending.
        If BackgroundWorker1.IsBusy = True AndAlso BackgroundWorker1.WorkerSupportsCancellation = True Then
            BackgroundWorker1.CancelAsync()
        End If
    End Sub
End Class
