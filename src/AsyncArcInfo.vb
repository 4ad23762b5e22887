''' <summary>
''' Counts the files in Folder1 that are missing from Folder2 or whose last write time differs
''' there, running the count on a delegate's thread pool thread while the calling thread pumps
''' messages. AsyncArcInfo.Main starts MainMethod through an AsyncArcCaller delegate with
''' BeginInvoke, spins on Application.DoEvents until the call completes, and returns the count from
''' EndInvoke. MainMethod shows an AsyncProgress form with one bar step per source file.
''' </summary>
Public Class AsyncArcInfoMethod
    Function MainMethod(Folder1 As String, Folder2 As String, ByRef threadId As Integer) As Long
        Dim num As Long = 0

        Dim frm As New AsyncProgress
        frm.Show()
        Try
            Application.DoEvents()

            threadId = System.Threading.Thread.CurrentThread.ManagedThreadId
            frm.Text = " Запрос информации поток " & threadId
            frm.lblCaption.Text = Folder2

            frm.Refresh()
            ' Subfolders of Folder1 are not inspected.
            Dim ArrayOfFiles As String() = IO.Directory.GetFiles(Folder1, "*.*")
            frm.ProgressBar1.Maximum = ArrayOfFiles.Count
            For Each ff1 In ArrayOfFiles
                frm.ProgressBar1.Increment(1)
                Dim fi1 As New IO.FileInfo(ff1)
                Dim file2 As String = IO.Path.Combine(Folder2, fi1.Name)
                ' A newer or older copy both count. For example, 10 source files, of which 7 exist
                ' in Folder2 with equal times and 1 is newer there, give 2 missing plus 1
                ' differing, so 3.
                If Not IO.File.Exists(file2) Then
                    num = num + 1
                Else
                    Dim fi = New IO.FileInfo(file2)
                    If fi1.LastWriteTime = fi.LastWriteTime Then
                        Continue For
                    Else
                        num = num + 1
                    End If
                End If
            Next
        Catch ex As Exception
            ' After an exception the count gathered so far is still returned.
            MsgBox(ex.Message, vbInformation, "Администратор")
        End Try
        frm.Close()
        Return num
    End Function
End Class

Public Class AsyncArcInfo
    Public Shared Function Main(Folder1 As String, Folder2 As String) As Long
        Dim arcMethod As New AsyncArcInfoMethod()

        ' Create delegate for async call of MainMethod 
        Dim caller As AsyncArcCaller = AddressOf arcMethod.MainMethod

        Dim asyncResult As IAsyncResult = Nothing
        Dim retValTid As Integer = 0

        ' Call MainMethod asynchronous 
        asyncResult = caller.BeginInvoke(Folder1, Folder2, retValTid, Nothing, Nothing)

        While asyncResult.IsCompleted = False
            Application.DoEvents()
        End While

        ' Get return value of MainMethod; block calling thread until MainMethod completes 
        '  (same as Join for threads) 
        Dim returnValue As Long = caller.EndInvoke(retValTid, asyncResult)
        Return returnValue
    End Function
End Class
