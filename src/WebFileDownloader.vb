Imports System.IO
Imports System.Net

''' <summary>
''' Downloads a file on the caller's thread and reports its size, the progress and the end through
''' events.
''' </summary>
Public Class WebFileDownloader
    Public Event FileDownloadSizeObtained(ByVal iFileSize As Long)
    Public Event AmountDownloadedChanged(ByVal iNewProgress As Long)
    Public Event FileDownloadComplete()
    Public Event FileDownloadFailed(ByVal ex As Exception)

    Public Function DownloadFileWithProgress(ByVal URL As String, ByVal Location As String) As Boolean
        Try
            Using response As WebResponse = WebRequest.Create(URL).GetResponse(), input As Stream = response.GetResponseStream(), output As New FileStream(Location, FileMode.Create)
                ' ContentLength is -1 when the server sends no length, so handlers of
                ' FileDownloadSizeObtained can get -1. The event comes before any byte is read.
                RaiseEvent FileDownloadSizeObtained(response.ContentLength)
                Dim buffer(8191) As Byte
                Dim total As Long = 0
                Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                Do While count > 0
                    output.Write(buffer, 0, count)
                    total += count
                    ' Handlers get the running total, not the size of the last block: after reads
                    ' of 8192 and 100 bytes they see 8192, then 8292.
                    RaiseEvent AmountDownloadedChanged(total)
                    count = input.Read(buffer, 0, buffer.Length)
                Loop
            End Using
            ' Raised only once the Using block has closed the file, so a handler can open it at
            ' once. An error in connecting, reading, writing or closing raises FileDownloadFailed
            ' instead, and the method returns False.
            RaiseEvent FileDownloadComplete()
            Return True
        Catch ex As Exception
            RaiseEvent FileDownloadFailed(ex)
            Return False
        End Try
    End Function

    ''' <summary>Size in bytes as text: 1536 gives "1,5 КБ".</summary>
    Public Shared Function FormatFileSize(ByVal Size As Long) As String
        Dim units() As String = {"байт", "КБ", "МБ", "ГБ"}
        Dim value As Double = Size
        Dim unit As Integer = 0
        ' The loop stops at ГБ, so bigger sizes stay in gigabytes: 5 497 558 138 880 bytes gives
        ' "5120 ГБ".
        Do While value >= 1024 AndAlso unit < units.Length - 1
            value /= 1024
            unit += 1
        Loop
        Return value.ToString("0.#") & " " & units(unit)
    End Function
End Class
