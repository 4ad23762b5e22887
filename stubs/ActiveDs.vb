' Stand-in for the Active DS type library (activeds.tlb): the interfaces through which a Windows
' file server, reached over ADSI as WinNT://, lists its open files and sessions. No such server
' is here: DirectoryEntry.vb stands in for it.
Namespace ActiveDs

    Public Interface IADsCollection
        Inherits IEnumerable
    End Interface

    Public Interface IADsFileServiceOperations
        Function Resources() As IADsCollection
        Function Sessions() As IADsCollection
    End Interface

    Public Interface IADsResource
        ReadOnly Property Path As String
        ReadOnly Property User As String
    End Interface

    Public Interface IADsSession
        ReadOnly Property Name As String
        ReadOnly Property User As String
        ReadOnly Property Computer As String
    End Interface

End Namespace
