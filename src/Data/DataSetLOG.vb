''' <summary>The typed DataSet of the program's log.</summary>
Public Class DataSetLOG
    Inherits DataSet

    ''' <summary>
    ''' The Program_Log property looks the table up as "Program Log", so the name given in
    ''' Program_LogDataTable must stay the same.
    ''' </summary>
    Public Sub New()
        DataSetName = "DataSetLOG"
        Tables.Add(New Program_LogDataTable)
    End Sub

    Public ReadOnly Property Program_Log As Program_LogDataTable
        Get
            Return Tables("Program Log")
        End Get
    End Property

    Public Class Program_LogDataTable
        Inherits TypedTable(Of Program_LogRow)

        Public Sub New()
            MyBase.New("Program Log", "LogID:Int32", "LogDate:DateTime", "LogNote:String", "LogCaption:String", "LogComputer:String", "LogUser:String", "LogSource:String", "LogCategory:String", "LogStatusID:Int32", "LogDescription:String")
        End Sub
    End Class

    Public Class Program_LogRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
    End Class

End Class

Namespace DataSetLOGTableAdapters

    Public Class Program_LogTableAdapter
        Inherits SqliteTableAdapter

        Public Sub New()
            ' Unlike the settings adapters, this one connects through
            ' My.Settings.LOGConnectionString instead of the settings connection.
            MyBase.New(My.Settings.LOGConnectionString)
        End Sub

        Public Function Fill(ByVal dataTable As DataSetLOG.Program_LogDataTable) As Integer
            ' IFNULL fills LogDescription with LogNote for rows that have none, and ORDER BY LogID
            ' DESC puts the highest LogID first.
            Return FillTable(dataTable, "SELECT LogID, LogDate, LogNote, LogCaption, LogComputer, LogUser, LogSource, LogCategory, LogStatusID, IFNULL(LogDescription, LogNote) AS LogDescription FROM [Program Log] ORDER BY LogID DESC")
        End Function

        Public Function Insert(ByVal LogComputer As String, ByVal LogUser As String, ByVal LogSource As String, ByVal LogDate As Date,
                               ByVal LogCategory As String, ByVal LogCaption As String, ByVal LogStatusID As Integer, ByVal LogNote As String) As Integer
            ' The eight values bind to the "?" marks in order, so the argument order must follow
            ' the column list. LogID and LogDescription are not written, so a row written here
            ' shows its LogNote as its description in Fill. Returns the number of rows affected.
            Return Execute("INSERT INTO [Program Log] (LogComputer, LogUser, LogSource, LogDate, LogCategory, LogCaption, LogStatusID, LogNote) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                           LogComputer, LogUser, LogSource, LogDate, LogCategory, LogCaption, LogStatusID, LogNote)
        End Function
    End Class

End Namespace
