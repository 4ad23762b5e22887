' Stand-in for System.DirectoryServices.DirectoryEntry on a Windows file server's
' WinNT://<domain>/<server>/LanmanServer, through which ShareFiles lists its open files and
' sessions: Mono's System.DirectoryServices has no WinNT provider, and no such server is here.
' What the server has open is read from $HOME/LanmanServer/<server>.txt, one a line, the fields
' split by "|": "file|<path>|<user>" is an open file, "session|<name>|<user>|<computer>" a
' session. Without that file the server has nothing open. stubs/openfiles.exe takes lines away.
Public Class DirectoryEntry
    Implements ActiveDs.IADsFileServiceOperations, IDisposable

    Private ReadOnly Lines As String()()

    ''' <summary>The entry at Path, WinNT://domain/server/LanmanServer.</summary>
    Public Sub New(ByVal Path As String)
        Dim file As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "LanmanServer", Path.Split("/"c)(3) & ".txt")
        Lines = If(IO.File.Exists(file), IO.File.ReadAllLines(file), {}).Select(Function(line) line.Split("|"c)).ToArray
    End Sub

    ''' <summary>The server's file service (ActiveDs.IADsFileServiceOperations).</summary>
    Public ReadOnly Property NativeObject As Object
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Releases the entry: the stand-in holds no more than the lines it read.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    Private Function Resources() As ActiveDs.IADsCollection Implements ActiveDs.IADsFileServiceOperations.Resources
        Return New Items With {.Lines = Lines.Where(Function(fields) fields(0) = "file")}
    End Function

    Private Function Sessions() As ActiveDs.IADsCollection Implements ActiveDs.IADsFileServiceOperations.Sessions
        Return New Items With {.Lines = Lines.Where(Function(fields) fields(0) = "session")}
    End Function

    Private Class Items
        Implements ActiveDs.IADsCollection

        Public Lines As IEnumerable(Of String())

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Lines.Select(Function(fields) New Item With {.Fields = fields}).GetEnumerator
        End Function
    End Class

    ''' <summary>An open file (path, user) or a session (name, user, computer).</summary>
    Private Class Item
        Implements ActiveDs.IADsResource, ActiveDs.IADsSession

        Public Fields As String()

        Public ReadOnly Property Path As String Implements ActiveDs.IADsResource.Path, ActiveDs.IADsSession.Name
            Get
                Return Fields(1)
            End Get
        End Property

        Public ReadOnly Property User As String Implements ActiveDs.IADsResource.User, ActiveDs.IADsSession.User
            Get
                Return Fields(2)
            End Get
        End Property

        Public ReadOnly Property Computer As String Implements ActiveDs.IADsSession.Computer
            Get
                Return Fields(3)
            End Get
        End Property
    End Class

End Class
