Imports System
Imports System.Windows.Forms
Imports System.Threading
Imports System.Runtime.Remoting.Messaging

''' <summary>
''' Runs on a thread-pool thread when invoked through AsyncMethodCaller. The ByRef threadId carries
''' the worker's thread id back to the caller.
''' </summary>
Public Class AsyncBody
    Function CopyMethod(ByVal Arc1 As String, ByVal Arc2 As String, ByRef threadId As Integer) As Boolean
        threadId = Thread.CurrentThread.ManagedThreadId

        Try
            ' AllDialogs shows the shell copy dialogs. Any failure, including a cancel that
            ' throws, becomes a False result instead of an exception.
            FileIO.FileSystem.CopyFile(Arc1, Arc2, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
End Class

Public Class AsyncFileCopy

    Public Shared Function Main(ByVal Arc1 As String, ByVal Arc2 As String) As Boolean
        Return Main1(Arc1, Arc2)
    End Function

    Public Shared Function Main1(ByVal Arc1 As String, ByVal Arc2 As String) As Boolean
        Dim d As AsyncBody = New AsyncBody
        Dim caller As New AsyncMethodCaller(AddressOf d.CopyMethod)

        Dim returnValue As String

        ' Initiate the asychronous call.

        Dim threadId As Integer
        ' threadId is still 0 after BeginInvoke. Only EndInvoke writes the worker's id back into
        ' it.
        Dim result As IAsyncResult = _
            caller.BeginInvoke(Arc1, Arc2, threadId, Nothing, Nothing)

        ' Polls while pumping messages so the window keeps repainting. Other UI events can run
        ' here before the copy finishes and this method returns.
        While Not result.IsCompleted

            Application.DoEvents()

        End While

        ' Retrieve the results of the asynchronous call
        returnValue = caller.EndInvoke(threadId, result)
        Return returnValue
    End Function

    ''' <summary>
    ''' Starts the copy without waiting for it. The result is collected later by CallbackMethod on
    ''' the worker thread.
    ''' </summary>
    Public Shared Function Main2(ByVal Arc1 As String, ByVal Arc2 As String) As Boolean
        ' The asynchronous method puts the thread id here.
        ' Initiate the asychronous call, passing an AsyncCallback delegate
        ' that references the callback method.
        Dim d As AsyncBody = New AsyncBody
        Dim caller As New AsyncMethodCaller(AddressOf d.CopyMethod)

        Dim returnValue As Boolean


        Dim threadId As Integer
        Dim result As IAsyncResult = _
            caller.BeginInvoke(Arc1, Arc2, threadId, _
                New AsyncCallback(AddressOf CallbackMethod), _
                "Вызов потока {0} закончился возвращено значение ""{1}"".")

        ' This reflects the state only at this instant, right after the call was started.
        If result.IsCompleted Then
            Console.WriteLine("Копирование закончено: " & Arc1)
        Else
            Console.WriteLine("Идет копирование: " & Arc1 & " ... ")
        End If
        ' The copy has been started.
        Return True

    End Function

    ' The callback method must have the same signature as the 
    ' AsyncCallback delegate.
    Public Shared Sub CallbackMethod(ByVal AsResult As IAsyncResult)

        Try
            ' Retrieve the delegate.
            Dim ar As AsyncResult = DirectCast(AsResult, AsyncResult)
            ' EndInvoke must be called on the same delegate that started the call to get its
            ' result and the ByRef thread id.
            Dim caller As AsyncMethodCaller = _
                DirectCast(ar.AsyncDelegate, AsyncMethodCaller)

            ' Retrieve the format string that was passed as state 
            ' information.
            Dim formatString As String = CStr(AsResult.AsyncState)

            ' Define a variable to receive the value of the out parameter.
            ' If the parameter were ByVal rather than ByRef, you could
            ' pass it directly to the Format method.
            Dim threadId As Integer = 0

            ' Call EndInvoke to retrieve the results.
            Dim returnValue As String = _
                caller.EndInvoke(threadId, AsResult)

            ' Use both returnValue and threadId to build the output
            ' string.
            Console.WriteLine(formatString, threadId, returnValue)
        Catch ex As Exception
            ' This runs on the worker thread, so the message box is not owned by the main form.
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
