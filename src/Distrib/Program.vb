' The sample program of the distribution (the build compiles it into each program's folder as
' program.exe): each start adds a line with its arguments to starts.txt beside it.
Module Program
    Sub Main(ByVal args() As String)
        Dim folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        IO.File.AppendAllText(IO.Path.Combine(folder, "starts.txt"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module
