' Compares each file in Folder1 with the file of the same name in Folder2 by last-write time, and
' returns a ListView with one coloured status row per file. AsyncFileInfo.Main starts
' AsyncFileInfoMethod.Main through BeginInvoke on an AsyncFileCaller delegate. It then calls
' Application.DoEvents in a loop until the call completes, and EndInvoke hands back the list and
' the worker's thread id. The worker opens an AsyncProgress window, steps its bar once per file
' and closes it when the work ends.
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading
Imports System.Runtime.Remoting.Messaging

Public Class AsyncFileInfoMethod
    ''' <summary>
    ''' threadId is ByRef so that EndInvoke can pass the worker thread's id back to the caller.
    ''' </summary>
    Function Main(ByVal Folder1 As String, ByVal Folder2 As String, ByRef threadId As Integer) As ListView
        threadId = Thread.CurrentThread.ManagedThreadId

        Dim ap As New AsyncProgress
        ap.Show()

        Dim lvwFiles As New ListView

        Try

            ap.Text = " Запрос информации поток " & threadId
            ap.lblCaption.Text = Folder2
            ap.Refresh()


            Dim itmRow(3) As String

            ' Обновляем Список
            lvwFiles.Items.Clear()
            ' Only top-level files are listed. If Folder1 is missing, GetFiles throws into the
            ' Catch, and an empty list is returned after the message box.
            Dim aryFiles() As String = Directory.GetFiles(Folder1, "*.*")
            ap.ProgressBar1.Maximum = aryFiles.Length


            Dim FILE_NAME1 As String
            Dim FILE_NAME2 As String
            Dim FILE_COLOR As Color

            Dim FileInfo1 As FileInfo
            Dim FileInfo2 As FileInfo

            itmRow(0) = "Ждите ..."
            itmRow(1) = Now
            itmRow(2) = ""
            itmRow(3) = ""


            Dim Fnt As Font


            Application.DoEvents()
            For Each FILE_NAME1 In aryFiles

                FileInfo1 = New FileInfo(FILE_NAME1)
                FILE_NAME2 = Path.Combine(Folder2, FileInfo1.Name)
                ' The bar steps once per file, and is full when the last one starts.
                ap.ProgressBar1.Increment(1)

                itmRow(0) = FileInfo1.Name
                itmRow(1) = FileInfo1.LastWriteTime
                ' The size is in kilobytes, rounded by CLng to even: 1536 bytes gives 1.5, which
                ' becomes 2, and 2560 bytes gives 2.5, which also becomes 2.
                itmRow(2) = CLng(FileInfo1.Length / 1024)

                If Not File.Exists(FILE_NAME2) Then


                    itmRow(3) = "Нет файла"
                    FILE_COLOR = Color.Red
                Else
                    FileInfo2 = New FileInfo(FILE_NAME2)

                    ' Any difference in write time marks the file as needing an update, whether
                    ' the Folder2 copy is older or newer.
                    If FileInfo1.LastWriteTime = FileInfo2.LastWriteTime Then
                        itmRow(3) = "Обновление не нужно"
                        FILE_COLOR = Color.Green

                    Else
                        itmRow(3) = "Надо обновить" & FileInfo1.LastWriteTime
                        FILE_COLOR = Color.DarkRed

                    End If
                End If


                Fnt = New Font("Arial", 8)

                ' The status colour is the row's text colour, drawn on a white background.
                lvwFiles.Items.Add(New ListViewItem(itmRow, 1, FILE_COLOR, Drawing.Color.White, Fnt))

            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Администратор")

        End Try
        ' Close sits after the Try block, so the progress window also closes when an error has
        ' been reported.
        ap.Close()

        Return lvwFiles
    End Function
End Class

Public Class AsyncFileInfo

    Public Shared Function Main(ByVal Folder1 As String, ByVal Folder2 As String) As ListView
        Dim d As AsyncFileInfoMethod = New AsyncFileInfoMethod
        Dim caller As New AsyncFileCaller(AddressOf d.Main)

        Dim returnValue As ListView

        ' Initiate the asychronous call.

        Dim threadId As Integer

        Dim result As IAsyncResult = _
            caller.BeginInvoke(Folder1, Folder2, threadId, Nothing, Nothing)

        ' Polling with DoEvents keeps the calling thread's message queue running while the worker
        ' builds the list.
        While Not result.IsCompleted

            Application.DoEvents()

        End While

        ' Retrieve the results of the asynchronous call
        returnValue = caller.EndInvoke(threadId, result)
        Return returnValue
    End Function 'Main

End Class
