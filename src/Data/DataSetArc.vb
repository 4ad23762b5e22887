''' <summary>
''' The typed DataSet of the backup, library and parameter tables of the settings database.
''' </summary>
Public Class DataSetArc
    Inherits DataSet

    ''' <summary>
    ''' Rows of this table are RoleRow, whose RoleGroups and RoleComputers properties read those
    ''' columns by name, so both must stay in the column list.
    ''' </summary>
    Public Class Program_ArcFilesDataTable
        Inherits TypedTable(Of Program_ArcFilesRow)

        Public Sub New()
            ' The table name doubles as the database table name: SqliteTableAdapter.Update builds
            ' "SELECT * FROM [Program ArcFiles]" from it, so renaming it here breaks writing rows
            ' back. Each "Name:Type" is resolved under System, e.g. "FileName:String" gives a
            ' System.String column.
            MyBase.New("Program ArcFiles", "FileName:String", "FolderArc:String", "RoleGroups:String", "RoleComputers:String")
        End Sub
    End Class

    Public Class Program_ArcFilesRow
        Inherits RoleRow

        ''' <summary>
        ''' TypedTable.NewRowFromBuilder creates rows by reflection, non-public constructors
        ''' included, so each row class needs this constructor taking the builder; without it no row
        ''' of this table can be made.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property FileName As String
            Get
                ' Like every getter of these rows, it converts the stored value with no null
                ' check, so a column holding DBNull cannot be read through it.
                Return Me("FileName")
            End Get
        End Property

        Public ReadOnly Property FolderArc As String
            Get
                Return Me("FolderArc")
            End Get
        End Property
    End Class

    Public Class Program_ActiveXDataTable
        Inherits TypedTable(Of Program_ActiveXRow)

        Public Sub New()
            ' ActiveXID is an Int32 column and the adapter orders by it, so rows arrive in
            ' ascending ActiveXID order.
            MyBase.New("Program ActiveX", "ActiveXID:Int32", "IsOn:Boolean", "FileActiveX:String", "Notes:String", "KeyName:String", "HKEY:String")
        End Sub
    End Class

    Public Class Program_ActiveXRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property ActiveXID As Integer
            Get
                Return Me("ActiveXID")
            End Get
        End Property

        Public ReadOnly Property IsOn As Boolean
            Get
                Return Me("IsOn")
            End Get
        End Property

        Public ReadOnly Property FileActiveX As String
            Get
                Return Me("FileActiveX")
            End Get
        End Property

        Public ReadOnly Property Notes As String
            Get
                Return Me("Notes")
            End Get
        End Property

        Public ReadOnly Property KeyName As String
            Get
                Return Me("KeyName")
            End Get
        End Property

        Public ReadOnly Property HKEY As String
            Get
                Return Me("HKEY")
            End Get
        End Property
    End Class

    Public Class Program_ParametersDataTable
        Inherits TypedTable(Of Program_ParametersRow)

        Public Sub New()
            MyBase.New("Program Parameters", "Parameter:String", "ParameterValue:String", "DefaultPWD:String", "DefaultMDB:String", "DefaultMDW:String", "DefaultUser:String")
        End Sub
    End Class

    Public Class Program_ParametersRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property Parameter As String
            Get
                Return Me("Parameter")
            End Get
        End Property

        Public ReadOnly Property ParameterValue As String
            Get
                Return Me("ParameterValue")
            End Get
        End Property

        Public ReadOnly Property DefaultPWD As String
            Get
                Return Me("DefaultPWD")
            End Get
        End Property

        Public ReadOnly Property DefaultMDB As String
            Get
                Return Me("DefaultMDB")
            End Get
        End Property

        Public ReadOnly Property DefaultMDW As String
            Get
                Return Me("DefaultMDW")
            End Get
        End Property

        Public ReadOnly Property DefaultUser As String
            Get
                Return Me("DefaultUser")
            End Get
        End Property
    End Class

End Class

Namespace DataSetArcTableAdapters

    ''' <summary>
    ''' Its parameterless base constructor connects through My.Settings.AccessConnectionString1, the
    ''' settings database, as do the other two adapters here.
    ''' </summary>
    Public Class Program_ArcFilesTableAdapter
        Inherits SqliteTableAdapter

        Public Function Fill(ByVal dataTable As DataSetArc.Program_ArcFilesDataTable) As Integer
            ' The table is cleared first while ClearBeforeFill stays True, so a refill replaces
            ' rows instead of appending them; the return value is the number of rows read.
            Return FillTable(dataTable, "SELECT * FROM [Program ArcFiles]")
        End Function
    End Class

    Public Class Program_ActiveXTableAdapter
        Inherits SqliteTableAdapter

        Public Function Fill(ByVal dataTable As DataSetArc.Program_ActiveXDataTable) As Integer
            Return FillTable(dataTable, "SELECT * FROM [Program ActiveX] ORDER BY ActiveXID")
        End Function
    End Class

    Public Class Program_ParametersTableAdapter
        Inherits SqliteTableAdapter

        ''' <summary>
        ''' Returns a fresh table holding only the rows whose Parameter equals the argument, or an
        ''' empty table when none does; the value is bound as the single "?" parameter, not spliced
        ''' into the SQL.
        ''' </summary>
        Public Function GetData(ByVal Parameter As String) As DataSetArc.Program_ParametersDataTable
            Dim dataTable As New DataSetArc.Program_ParametersDataTable
            FillTable(dataTable, "SELECT * FROM [Program Parameters] WHERE Parameter = ?", Parameter)
            Return dataTable
        End Function
    End Class

End Namespace
