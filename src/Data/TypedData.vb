Imports System.ComponentModel
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Base of the typed tables: the table name and its columns ("Name:Type", Type from System, or
''' "Name:Type:Default" for a column that a new row fills with Default),
''' rows of type TRow, Count and a typed indexer, as the generated typed DataSets give them.
''' </summary>
Public MustInherit Class TypedTable(Of TRow As DataRow)
    Inherits TypedTableBase(Of TRow)

    Protected Sub New(ByVal Name As String, ByVal ParamArray Columns() As String)
        TableName = Name
        For Each column As String In Columns
            Dim part() As String = column.Split(":"c)
            Me.Columns.Add(part(0), Type.GetType("System." & part(1)))
            If part.Length > 2 Then Me.Columns(part(0)).DefaultValue = part(2)
        Next
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Rows.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
        Get
            Return Rows(index)
        End Get
    End Property

    Protected Overrides Function GetRowType() As Type
        Return GetType(TRow)
    End Function

    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
        Return Activator.CreateInstance(GetType(TRow), BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {builder}, Nothing)
    End Function
End Class

''' <summary>
''' A row with the role lists that Roles.VerifyRole checks (groups and computers, ";"-separated).
''' </summary>
Public MustInherit Class RoleRow
    Inherits DataRow

    Protected Sub New(ByVal builder As DataRowBuilder)
        MyBase.New(builder)
    End Sub

    Public ReadOnly Property RoleGroups As String
        Get
            Return Me("RoleGroups")
        End Get
    End Property

    Public ReadOnly Property RoleComputers As String
        Get
            Return Me("RoleComputers")
        End Get
    End Property
End Class

''' <summary>
''' Base of the table adapters. The settings database is an SQLite file here: the Jet-style
''' connection string of My.Settings names it by its Data Source, and the other keys are ignored.
''' Values reach the SQL only as parameters ("?" in their order).
''' </summary>
Public MustInherit Class SqliteTableAdapter
    Inherits Component

    Friend Property Connection As SqliteConnection
    Public Property ClearBeforeFill As Boolean = True

    Protected Sub New(ByVal ConnectionString As String)
        Connection = New SqliteConnection(ConnectionString)
    End Sub

    ''' <summary>An adapter on the settings database.</summary>
    Protected Sub New()
        Me.New(My.Settings.AccessConnectionString1)
    End Sub

    Private Function NewCommand(ByVal Sql As String, ByVal Values() As Object) As SqliteCommand
        Dim cmd As New SqliteCommand(Sql, Connection)
        For Each value As Object In Values
            cmd.Parameters.Add(New SqliteParameter With {.Value = If(value, DBNull.Value)})
        Next
        Return cmd
    End Function

    Protected Function FillTable(ByVal Table As DataTable, ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        If ClearBeforeFill Then Table.Clear()
        Using cmd As SqliteCommand = NewCommand(Sql, Values), da As New SqliteDataAdapter(cmd), rows As New DataTable
            FillTable = da.Fill(rows)
            ' The rows are added one by one: a grid under Mono does not redraw after a bulk load.
            For Each row As DataRow In rows.Rows
                Table.ImportRow(row)
            Next
        End Using
    End Function

    Private Function Run(ByVal Sql As String, ByVal Values() As Object, ByVal Action As Func(Of SqliteCommand, Object)) As Object
        Using cmd As SqliteCommand = NewCommand(Sql, Values)
            Connection.Open()
            Try
                Return Action(cmd)
            Finally
                Connection.Close()
            End Try
        End Using
    End Function

    Protected Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        Return Run(Sql, Values, Function(cmd) cmd.ExecuteNonQuery())
    End Function

    Protected Function Scalar(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Return Run(Sql, Values, Function(cmd) cmd.ExecuteScalar())
    End Function

    ''' <summary>Writes an edited, added or deleted row back to the table it was read from.</summary>
    Public Function Update(ByVal Row As DataRow) As Integer
        Using da As New SqliteDataAdapter("SELECT * FROM [" & Row.Table.TableName & "]", Connection), cb As New SqliteCommandBuilder(da)
            cb.ConflictOption = ConflictOption.OverwriteChanges
            ' An added row reads itself back as inserted, so it holds the key the table gave it
            ' (on a copy of the builder's command: the builder writes its own anew for each row).
            da.InsertCommand = cb.GetInsertCommand().Clone()
            da.InsertCommand.CommandText &= "; SELECT * FROM [" & Row.Table.TableName & "] WHERE rowid = last_insert_rowid()"
            da.InsertCommand.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord
            Return da.Update({Row})
        End Using
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Connection.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
