''' <summary>
''' Permanently deletes the files directly inside a folder on a delegate's thread pool thread while
''' the calling thread keeps pumping messages. AsyncArcDelete.Main binds MainMethod to an
''' AsyncArcDeleteCaller delegate, starts it with BeginInvoke, loops on Application.DoEvents until
''' the IAsyncResult completes, then collects the result and thread id through EndInvoke. MainMethod
''' shows an AsyncProgress form, advances its bar once per file and reports any exception in a
''' message box before closing the form. Its returned count stays zero.
''' </summary>
Public Class AsyncArcDeleteMethod
    Function MainMethod(Folder2 As String, ByRef threadId As Integer) As Long
        Dim num As Long = 0

        Dim frm As New AsyncProgress
        frm.Show()
        Try

            Application.DoEvents()

            threadId = System.Threading.Thread.CurrentThread.ManagedThreadId
            frm.Text = " Удаление файлов, поток " & threadId
            frm.lblCaption.Text = Folder2

            frm.Refresh()
            ' Only the top level is listed, so subfolders and their files are left in place.
            Dim ArrayOfFiles As String() = IO.Directory.GetFiles(Folder2, "*.*")
            frm.ProgressBar1.Maximum = ArrayOfFiles.Count
            For Each ff1 In ArrayOfFiles
                frm.ProgressBar1.Increment(1)
                Dim fi1 As New IO.FileInfo(ff1)
                Dim file2 As String = IO.Path.Combine(Folder2, fi1.Name)
                If IO.File.Exists(file2) Then
                    FileIO.FileSystem.DeleteFile(file2, FileIO.UIOption.OnlyErrorDialogs, _
                        FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If

            Next
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Администратор")
        End Try
        frm.Close()
        Return num
    End Function
End Class

Public Class AsyncArcDelete
    Public Overloads Shared Function Main(Folder2 As String) As Long
        Dim arcMethod As New AsyncArcDeleteMethod()

        ' Create delegate for async call of MainMethod 
        Dim caller As AsyncArcDeleteCaller = AddressOf arcMethod.MainMethod

        Dim asyncResult As IAsyncResult = Nothing
        Dim retValTid As Integer = 0

        ' Call MainMethod asynchronous 
        asyncResult = caller.BeginInvoke(Folder2, retValTid, Nothing, Nothing)

        While asyncResult.IsCompleted = False
            Application.DoEvents()
        End While

        ' Get return value of MainMethod; block calling thread until MainMethod completes 
        ' (same as Join for threads) 
        Dim returnValue As Long = caller.EndInvoke(retValTid, asyncResult)
        ' EndInvoke has copied the worker's thread id into retValTid, but only the zero count is
        ' returned.
        Return returnValue
    End Function
End Class
