' Stand-in for the Jet database engine: the members of ADODB, ADOX and JRO that the program calls,
' compiled into the exe. The .mdb files are SQLite files; the work is handed to the OLE DB
' stand-in (OleDb.vb beside this file) and so to Mono.Data.Sqlite.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace Global.ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum ConnectModeEnum
        adModeShareDenyNone = 16
    End Enum

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Class Connection
        Public Property Provider As String
        Public Property ConnectionString As String = ""
        Public Property CursorLocation As CursorLocationEnum
        Public Property Mode As ConnectModeEnum
        Friend ReadOnly Verbindung As New OleDbConnection

        ''' <summary>
        ''' Provider, CursorLocation and Mode are stored but have no effect; only the connection
        ''' string reaches the OLE DB connection.
        ''' </summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "")
            If ConnectionString.Length > 0 Then Me.ConnectionString = ConnectionString
            Verbindung.ConnectionString = Me.ConnectionString
            Verbindung.Open()
        End Sub

        Public Sub Close()
            Verbindung.Close()
        End Sub
    End Class

    Public Class Field
        Public Property Name As String
    End Class

    Public Class Fields
        Inherits List(Of Field)
    End Class

    Public Class Recordset
        Public Property ActiveConnection As Object
        Public Property CursorType As CursorTypeEnum
        Public Property LockType As LockTypeEnum
        Public ReadOnly Property Fields As New Fields
        Public Property RecordCount As Integer

        ''' <summary>
        ''' CursorType and LockType are ignored, and the rows are read only to count them; Fields
        ''' keeps just the names, not values.
        ''' </summary>
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
            Fields.Clear()
            RecordCount = 0
            Dim cmd As New OleDbCommand(Source, ActiveConnection.Verbindung)
            Dim r As OleDbDataReader = cmd.ExecuteReader()
            For n As Integer = 0 To r.FieldCount - 1
                Fields.Add(New Field With {.Name = r.GetName(n)})
            Next
            While r.Read()
                RecordCount += 1
            End While
            r.Close()
        End Sub

        Public Sub Close()
        End Sub
    End Class
End Namespace

Namespace Global.ADOX

    Public Enum DataTypeEnum
        adInteger = 3
        adVarWChar = 202
    End Enum

    Public Enum AllowNullsEnum
        adIndexNullsAllow = 0
        adIndexNullsDisallow = 1
    End Enum

    Public Class [Property]
        Public Property Value As Object
    End Class

    Public Class Properties
        Private ReadOnly Werte As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal Name As String) As [Property]
            Get
                ' An unknown property name is created on demand here, where ADOX raises an error.
                If Not Werte.ContainsKey(Name) Then Werte(Name) = New [Property]
                Return Werte(Name)
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize As Integer
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Properties As New Properties

        Friend Function Definition() As String
            Dim Auto As Object = Properties("AutoIncrement").Value
            If Auto IsNot Nothing AndAlso CBool(Auto) Then Return """" & Name & """ integer primary key autoincrement"
            Return """" & Name & """ " & If(Type = DataTypeEnum.adInteger, "integer", "text")
        End Function
    End Class

    ''' <summary>Columns of a table, or the column names of an index.</summary>
    Public Class Columns
        Inherits List(Of Object)
        Friend Tabelle As Table

        ''' <summary>
        ''' Type and DefinedSize are ignored; a Column's own Type picks integer or text, and its
        ''' size is never used.
        ''' </summary>
        Public Overloads Sub Append(ByVal Item As Object, Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional ByVal DefinedSize As Integer = 0)
            Add(Item)
            ' A column appended to a table that is already in the database is added at once.
            If Tabelle IsNot Nothing AndAlso Tabelle.Vorhanden Then
                Tabelle.ParentCatalog.Ausführen("alter table [" & Tabelle.Name & "] add column " & CType(Item, Column).Definition())
            End If
        End Sub
    End Class

    Public Class Index
        Public Property Name As String
        Public Property IndexNulls As AllowNullsEnum
        Public Property PrimaryKey As Boolean
        Public Property Unique As Boolean
        Public ReadOnly Property Columns As New Columns
    End Class

    Public Class Indexes
        Inherits List(Of Index)

        ''' <summary>
        ''' Only adds to the list; unlike ADOX, no index is created, and only a primary key takes
        ''' effect, when the table is created.
        ''' </summary>
        Public Sub Append(ByVal Item As Index)
            Add(Item)
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Columns As New Columns
        Public ReadOnly Property Indexes As New Indexes
        Friend Vorhanden As Boolean

        Public Sub New()
            Columns.Tabelle = Me
        End Sub
    End Class

    Public Class Tables
        Friend Katalog As Catalog

        ''' <summary>A table that is in the database, for adding columns to it.</summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Table
            Get
                For Each r As DataRow In Katalog.Verbindung.GetSchema("Tables").Rows
                    If r("TABLE_NAME").ToString().Equals(Name, StringComparison.OrdinalIgnoreCase) Then
                        ' The returned Table has empty Columns and Indexes, unlike ADOX, which
                        ' lists the table's existing ones.
                        Return New Table With {.Name = r("TABLE_NAME").ToString(), .ParentCatalog = Katalog, .Vorhanden = True}
                    End If
                Next
                Throw New ArgumentException("Das Objekt '" & Name & "' wurde in der Auflistung nicht gefunden.")
            End Get
        End Property

        ''' <summary>Creates the table with its columns; a primary key that is not autoincrement becomes the key.</summary>
        Public Sub Append(ByVal Item As Table)
            Dim Teile As New List(Of String)
            Dim Auto As Boolean = False
            For Each c As Column In Item.Columns
                Teile.Add(c.Definition())
                If c.Definition().EndsWith("autoincrement") Then Auto = True
            Next
            For Each i As Index In Item.Indexes
                If i.PrimaryKey AndAlso Not Auto Then Teile.Add("primary key (""" & String.Join(""", """, i.Columns.ConvertAll(Function(o) CStr(o))) & """)")
            Next
            Katalog.Ausführen("create table [" & Item.Name & "] (" & String.Join(", ", Teile) & ")")
            Item.Vorhanden = True
        End Sub
    End Class

    Public Class Catalog
        Public ReadOnly Property Tables As New Tables
        Private Aktiv As ADODB.Connection

        Public Sub New()
            Tables.Katalog = Me
        End Sub

        Public Property ActiveConnection As Object
            Get
                Return Aktiv
            End Get
            Set(value As Object)
                ' Only a Connection object is accepted; ADOX also takes a connection string.
                Aktiv = CType(value, ADODB.Connection)
            End Set
        End Property

        Friend ReadOnly Property Verbindung As OleDbConnection
            Get
                Return Aktiv.Verbindung
            End Get
        End Property

        Friend Sub Ausführen(ByVal sql As String)
            Call New OleDbCommand(sql, Verbindung).ExecuteNonQuery()
        End Sub
    End Class
End Namespace

Namespace Global.JRO

    <ProgId("JRO.JetEngine")>
    Public Class JetEngine
        ''' <summary>Writes a compacted copy of the source database to the target; the target must not exist.</summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim Ziel As String = OleDbConnection.Datenquelle(Destconnection)
            If File.Exists(Ziel) Then Throw New OleDbException("Die Datenbank '" & Ziel & "' ist bereits vorhanden.")
            Using c As SqliteConnection = OleDbConnection.SqliteÖffnen(OleDbConnection.Datenquelle(SourceConnection))
                Using cmd As New SqliteCommand("vacuum into @ziel", c)
                    cmd.Parameters.AddWithValue("@ziel", Ziel)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
