''' <summary>
''' The typed DataSet of the settings database: programs, their groups and folders, the menu,
''' roles and the archive folders, with only the members that the program uses.
''' </summary>
Public Class MyPrograms
    Inherits DataSet

    ''' <summary>
    ''' Only these two tables are added to the DataSet; the other typed tables are made on their
    ''' own, for example by GetProgramByID, and are not reachable through its Tables collection.
    ''' </summary>
    Public Sub New()
        DataSetName = "MyPrograms"
        Tables.Add(New ProgramMainArcsDataTable)
        Tables.Add(New Program_ArcFoldersDataTable)
    End Sub

    Public ReadOnly Property ProgramMainArcs As ProgramMainArcsDataTable
        Get
            Return Tables("ProgramMainArcs")
        End Get
    End Property

    Public ReadOnly Property Program_ArcFolders As Program_ArcFoldersDataTable
        Get
            Return Tables("Program ArcFolders")
        End Get
    End Property

    Public Class ProgramFilesDataTable
        Inherits TypedTable(Of ProgramFilesRow)

        Public Sub New()
            ' ParentID is not a ProgramFiles column but comes from the join in SelectProgram.
            ' RoleGroups and RoleComputers are needed by the inherited RoleRow properties. Update
            ' names the database table by this TableName, "ProgramFiles".
            MyBase.New("ProgramFiles", "ProgramID:Int32", "AdID:Int32", "GroupID:Int32", "ParentID:Int32", "FolderAppID:Int32", "FolderZipID:Int32", "FavoritePos:Int32", "IsOn:Boolean", "Text:String", "ToolTipText:String", "Description:String", "Image:String", "Tag:String", "FileApp:String", "Params:String", "FileZip:String", "RoleGroups:String", "RoleComputers:String", "WebProg:String", "WebBuy:String", "WebReg:String")
        End Sub
    End Class

    Public Class ProgramFilesRow
        Inherits RoleRow

        ''' <summary>
        ''' Required by TypedTable.NewRowFromBuilder, which builds rows by reflection through this
        ''' non-public constructor.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property ProgramID As Integer
            Get
                ' Getters here convert without a null check, so a DBNull column can be read only
                ' after its Is...Null test. Such tests exist only for Description, FileZip,
                ' WebProg and WebBuy; App.GetProgramNameWithVersion checks IsFileZipNull before
                ' using FileZip.
                Return Me("ProgramID")
            End Get
        End Property

        Public ReadOnly Property AdID As Integer
            Get
                Return Me("AdID")
            End Get
        End Property

        Public ReadOnly Property GroupID As Integer
            Get
                Return Me("GroupID")
            End Get
        End Property

        ''' <summary>
        ''' Because of the LEFT JOIN, this is DBNull for a program whose GroupID matches no group.
        ''' Fill never returns such rows, since its WHERE on g.ParentID drops them, but
        ''' GetProgramByID, GetProgramByAddID and FillByFavorite can.
        ''' </summary>
        Public ReadOnly Property ParentID As Integer
            Get
                Return Me("ParentID")
            End Get
        End Property

        Public ReadOnly Property FolderAppID As Integer
            Get
                Return Me("FolderAppID")
            End Get
        End Property

        Public ReadOnly Property FolderZipID As Integer
            Get
                Return Me("FolderZipID")
            End Get
        End Property

        ''' <summary>
        ''' Zero means the program is not a favourite; otherwise it is the program's place among the
        ''' favourites, 1 being first, as FillByFavorite orders them.
        ''' </summary>
        Public ReadOnly Property FavoritePos As Integer
            Get
                Return Me("FavoritePos")
            End Get
        End Property

        Public ReadOnly Property IsOn As Boolean
            Get
                Return Me("IsOn")
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Return Me("Text")
            End Get
        End Property

        Public ReadOnly Property ToolTipText As String
            Get
                Return Me("ToolTipText")
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return Me("Description")
            End Get
        End Property

        Public ReadOnly Property Image As String
            Get
                Return Me("Image")
            End Get
        End Property

        Public ReadOnly Property Tag As String
            Get
                Return Me("Tag")
            End Get
        End Property

        Public ReadOnly Property FileApp As String
            Get
                Return Me("FileApp")
            End Get
        End Property

        Public ReadOnly Property Params As String
            Get
                Return Me("Params")
            End Get
        End Property

        Public ReadOnly Property FileZip As String
            Get
                Return Me("FileZip")
            End Get
        End Property

        Public ReadOnly Property WebProg As String
            Get
                Return Me("WebProg")
            End Get
        End Property

        Public ReadOnly Property WebBuy As String
            Get
                Return Me("WebBuy")
            End Get
        End Property

        Public ReadOnly Property WebReg As String
            Get
                Return Me("WebReg")
            End Get
        End Property

        Public Function IsDescriptionNull() As Boolean
            Return IsNull("Description")
        End Function

        Public Function IsFileZipNull() As Boolean
            Return IsNull("FileZip")
        End Function

        Public Function IsWebProgNull() As Boolean
            Return IsNull("WebProg")
        End Function

        Public Function IsWebBuyNull() As Boolean
            Return IsNull("WebBuy")
        End Function
    End Class

    Public Class ProgramFoldersDataTable
        Inherits TypedTable(Of ProgramFoldersRow)

        Public Sub New()
            MyBase.New("ProgramFolders", "FolderID:Int32", "ParentFolderID:Int32", "Folder:String", "ClientIP1:String", "ClientIP2:String")
            ' The primary key on FolderID is what Rows.Find searches; without it Find throws
            ' MissingPrimaryKeyException.
            PrimaryKey = {Columns("FolderID")}
        End Sub

        Public Function FindByFolderID(ByVal FolderID As Integer) As ProgramFoldersRow
            ' Returns Nothing when no row has that FolderID, so callers must check the result
            ' before reading its properties.
            Return Rows.Find(FolderID)
        End Function
    End Class

    Public Class ProgramFoldersRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property FolderID As Integer
            Get
                Return Me("FolderID")
            End Get
        End Property

        Public ReadOnly Property ParentFolderID As Integer
            Get
                Return Me("ParentFolderID")
            End Get
        End Property

        Public ReadOnly Property Folder As String
            Get
                Return Me("Folder")
            End Get
        End Property

        Public ReadOnly Property ClientIP1 As String
            Get
                Return Me("ClientIP1")
            End Get
        End Property

        Public ReadOnly Property ClientIP2 As String
            Get
                Return Me("ClientIP2")
            End Get
        End Property

        ''' <summary>
        ''' The Folder column has no default, so test this before reading the Folder property.
        ''' </summary>
        Public Function IsFolderNull() As Boolean
            Return IsNull("Folder")
        End Function
    End Class

    Public Class ProgramGroupsDataTable
        Inherits TypedTable(Of ProgramGroupsRow)

        Public Sub New()
            ' The ParentID column is filled but has no typed property; the adapters select on it
            ' in SQL instead.
            MyBase.New("ProgramGroups", "GroupID:Int32", "ParentID:Int32", "GroupName:String", "GroupNameFull:String", "GroupNotes:String", "GroupImage:String", "RoleGroups:String", "RoleComputers:String")
        End Sub
    End Class

    Public Class ProgramGroupsRow
        Inherits RoleRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property GroupID As Integer
            Get
                Return Me("GroupID")
            End Get
        End Property

        Public ReadOnly Property GroupName As String
            Get
                Return Me("GroupName")
            End Get
        End Property

        Public ReadOnly Property GroupNameFull As String
            Get
                Return Me("GroupNameFull")
            End Get
        End Property

        Public ReadOnly Property GroupNotes As String
            Get
                Return Me("GroupNotes")
            End Get
        End Property

        Public ReadOnly Property GroupImage As String
            Get
                Return Me("GroupImage")
            End Get
        End Property
    End Class

    Public Class Program_RolesDataTable
        Inherits TypedTable(Of Program_RolesRow)

        Public Sub New()
            MyBase.New("Program Roles", "RoleName:String", "RoleGroups:String")
        End Sub
    End Class

    Public Class Program_RolesRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property RoleGroups As String
            Get
                Return Me("RoleGroups")
            End Get
        End Property
    End Class

    Public Class MenuDataTable
        Inherits TypedTable(Of MenuRow)

        Public Sub New()
            ' Only these four columns exist, matching the SELECT of MenuTableAdapter.Fill. MenuRow
            ' inherits ProgramGroupsRow, so of its properties only GroupID, GroupName, RoleGroups
            ' and RoleComputers have a column in this table.
            MyBase.New("Menu", "GroupID:Int32", "GroupName:String", "RoleGroups:String", "RoleComputers:String")
        End Sub
    End Class

    ''' <summary>A menu entry is a top program group.</summary>
    Public Class MenuRow
        Inherits ProgramGroupsRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
    End Class

    Public Class ProgramMainArcsDataTable
        Inherits TypedTable(Of ProgramMainArcsRow)

        Public Sub New()
            ' ProgramMainArcsRow has no typed properties, so ArcID and FolderArc are read by
            ' column name.
            MyBase.New("ProgramMainArcs", "ArcID:Int32", "FolderArc:String")
        End Sub
    End Class

    Public Class ProgramMainArcsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
    End Class

    Public Class Program_ArcFoldersDataTable
        Inherits TypedTable(Of Program_ArcFoldersRow)

        Public Sub New()
            ' A third part sets the column's default for new rows: "IsOn:Boolean:True" splits into
            ' three parts and gives IsOn the default True, and "FolderArc:String:" has an empty
            ' third part, which becomes FolderArc's default. DataArc has no third part and starts
            ' as DBNull.
            MyBase.New("Program ArcFolders", "ArcID:Int32", "ParentArcID:Int32", "IsOn:Boolean:True", "FolderArc:String:", "DescriptionArc:String:", "StatusArc:String:", "DataArc:DateTime")
        End Sub
    End Class

    Public Class Program_ArcFoldersRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property ArcID As Integer
            Get
                Return Me("ArcID")
            End Get
        End Property

        Public ReadOnly Property IsOn As Boolean
            Get
                Return Me("IsOn")
            End Get
        End Property

        Public ReadOnly Property FolderArc As String
            Get
                Return Me("FolderArc")
            End Get
        End Property
    End Class

End Class

Namespace MyProgramsTableAdapters

    ''' <summary>
    ''' Every program query below starts with SelectProgram, whose trailing space lets the WHERE
    ''' clause follow it directly, so every returned row carries the joined ParentID column.
    ''' </summary>
    Public Class ProgramFilesTableAdapter
        Inherits SqliteTableAdapter

        ' ParentID is the menu entry that the program's group belongs to.
        Private Const SelectProgram As String = "SELECT p.*, g.ParentID FROM ProgramFiles p LEFT JOIN ProgramGroups g ON g.GroupID = p.GroupID "

        Public Function Fill(ByVal dataTable As MyPrograms.ProgramFilesDataTable, ByVal ParentID As Integer) As Integer
            ' A WHERE on g.ParentID turns the LEFT JOIN into an inner match: a program whose group
            ' is missing never appears under any menu entry.
            Return FillTable(dataTable, SelectProgram & "WHERE g.ParentID = ? ORDER BY p.ProgramID", ParentID)
        End Function

        Public Function FillByFavorite(ByVal dataTable As MyPrograms.ProgramFilesDataTable) As Integer
            ' Non-favourites (FavoritePos 0) are excluded, and the rest come in position order, 1
            ' first.
            Return FillTable(dataTable, SelectProgram & "WHERE p.FavoritePos <> 0 ORDER BY p.FavoritePos")
        End Function

        Public Function GetProgramByID(ByVal ProgramID As Integer) As MyPrograms.ProgramFilesDataTable
            Dim dataTable As New MyPrograms.ProgramFilesDataTable
            ' Returns a new table, empty when no program has that ProgramID.
            FillTable(dataTable, SelectProgram & "WHERE p.ProgramID = ?", ProgramID)
            Return dataTable
        End Function

        Public Function GetProgramByAddID(ByVal AdID As Integer) As MyPrograms.ProgramFilesDataTable
            Dim dataTable As New MyPrograms.ProgramFilesDataTable
            ' Same as GetProgramByID but matches on AdID; several rows come back if several
            ' programs share an AdID.
            FillTable(dataTable, SelectProgram & "WHERE p.AdID = ?", AdID)
            Return dataTable
        End Function

        Public Function UpdateIsOn(ByVal IsOn As Boolean, ByVal ProgramID As Integer) As Integer
            ' Changes only the database; rows already loaded keep their old IsOn until they are
            ' filled again. Returns the number of rows changed, 0 for an unknown ProgramID.
            Return Execute("UPDATE ProgramFiles SET IsOn = ? WHERE ProgramID = ?", IsOn, ProgramID)
        End Function

        ''' <summary>Moves every favourite one place down, so that the next one added comes first.</summary>
        Public Function FavoriteUpdateALL() As Integer
            ' Example: favourites at 1, 2 and 3 become 2, 3 and 4, and FavoriteAddProgram then
            ' sets the new one to 1. This must run before FavoriteAddProgram, or the newly added
            ' program would be shifted to 2 as well.
            Return Execute("UPDATE ProgramFiles SET FavoritePos = FavoritePos + 1 WHERE FavoritePos <> 0")
        End Function

        Public Function FavoriteAddProgram(ByVal ProgramID As Integer) As Integer
            ' Writes position 1 only. Without the shift from FavoriteUpdateALL first, two programs
            ' would both hold position 1. Adding a program that is already a favourite moves it to
            ' the front and leaves a gap where it was.
            Return Execute("UPDATE ProgramFiles SET FavoritePos = 1 WHERE ProgramID = ?", ProgramID)
        End Function

        Public Function FavoriteDeleteProgram(ByVal ProgramID As Integer) As Integer
            ' The other favourites keep their positions, so a gap remains (1 and 3 after removing
            ' 2). FillByFavorite still lists them correctly because it sorts by position and does
            ' not count.
            Return Execute("UPDATE ProgramFiles SET FavoritePos = 0 WHERE ProgramID = ?", ProgramID)
        End Function

        ''' <summary>The menu entry of the favourites.</summary>
        Public Function GetFavoriteID() As Object
            ' ExecuteScalar returns the first column of the first row, or Nothing when no
            ' top-level group has that name, so check the result before converting it to a
            ' GroupID.
            Return Scalar("SELECT GroupID FROM ProgramGroups WHERE ParentID = 0 AND GroupName = ?", "ИЗБРАННОЕ")
        End Function
    End Class

    Public Class ProgramFoldersTableAdapter
        Inherits SqliteTableAdapter

        Public Function Fill(ByVal dataTable As MyPrograms.ProgramFoldersDataTable) As Integer
            Return FillTable(dataTable, "SELECT * FROM ProgramFolders")
        End Function
    End Class

    Public Class ProgramGroupsTableAdapter
        Inherits SqliteTableAdapter

        Public Function Fill(ByVal dataTable As MyPrograms.ProgramGroupsDataTable, ByVal ParentID As Integer) As Integer
            ' Only direct children of ParentID come back, ordered by SortPos, a database column
            ' that the typed table does not declare.
            Return FillTable(dataTable, "SELECT * FROM ProgramGroups WHERE ParentID = ? ORDER BY SortPos", ParentID)
        End Function

        ''' <summary>The groups that hold a favourite program.</summary>
        Public Function FavoriteGroups(ByVal dataTable As MyPrograms.ProgramGroupsDataTable) As Integer
            ' The IN subquery returns each group at most once, however many favourites it holds.
            Return FillTable(dataTable, "SELECT * FROM ProgramGroups WHERE GroupID IN (SELECT GroupID FROM ProgramFiles WHERE FavoritePos <> 0) ORDER BY SortPos")
        End Function

        Public Function FillByGroupID(ByVal dataTable As MyPrograms.ProgramGroupsDataTable, ByVal GroupID As Integer) As Integer
            Return FillTable(dataTable, "SELECT * FROM ProgramGroups WHERE GroupID = ?", GroupID)
        End Function
    End Class

    Public Class Program_RolesTableAdapter
        Inherits SqliteTableAdapter

        Public Function FillByRoleName(ByVal dataTable As MyPrograms.Program_RolesDataTable, ByVal RoleName As String) As Integer
            ' The RoleName value is bound as a parameter; the table is emptied first and stays
            ' empty when no role matches.
            Return FillTable(dataTable, "SELECT * FROM [Program Roles] WHERE RoleName = ?", RoleName)
        End Function
    End Class

    ''' <summary>The menu entries are the top groups (ParentID 0).</summary>
    Public Class MenuTableAdapter
        Inherits SqliteTableAdapter

        Public Function Fill(ByVal dataTable As MyPrograms.MenuDataTable) As Integer
            Return FillTable(dataTable, "SELECT GroupID, GroupName, RoleGroups, RoleComputers FROM ProgramGroups WHERE ParentID = 0 ORDER BY SortPos")
        End Function
    End Class

    Public Class ProgramMainArcsTableAdapter
        Inherits SqliteTableAdapter

        Public Function FillArcs(ByVal dataTable As MyPrograms.ProgramMainArcsDataTable) As Integer
            Return FillTable(dataTable, "SELECT * FROM ProgramMainArcs ORDER BY ArcID")
        End Function
    End Class

    Public Class Program_ArcFoldersTableAdapter
        Inherits SqliteTableAdapter

        ''' <summary>
        ''' The default stays set after the call, so rows added later get the ParentArcID of the
        ''' most recent Fill on that table.
        ''' </summary>
        Public Function Fill(ByVal dataTable As MyPrograms.Program_ArcFoldersDataTable, ByVal ParentArcID As Integer) As Integer
            ' A row added to the table belongs to the main archive it was filled for.
            dataTable.Columns("ParentArcID").DefaultValue = ParentArcID
            Return FillTable(dataTable, "SELECT * FROM [Program ArcFolders] WHERE ParentArcID = ? ORDER BY ArcID", ParentArcID)
        End Function

        Public Function Delete(ByVal Original_ArcID As Integer) As Integer
            ' Deletes in the database only; a row for that ArcID already in a filled table stays
            ' there until it is removed or the table is refilled.
            Return Execute("DELETE FROM [Program ArcFolders] WHERE ArcID = ?", Original_ArcID)
        End Function

        Public Function UpdateStatus(ByVal StatusArc As String, ByVal DataArc As Date, ByVal ArcID As Integer) As Integer
            ' Sets StatusArc and DataArc together for one archive folder; returns 0 when no row
            ' has that ArcID.
            Return Execute("UPDATE [Program ArcFolders] SET StatusArc = ?, DataArc = ? WHERE ArcID = ?", StatusArc, DataArc, ArcID)
        End Function
    End Class

End Namespace
