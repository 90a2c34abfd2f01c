' Stand-in for the Jet database engine: the members of System.Data.OleDb that the program calls,
' compiled into the exe (Mono's own System.Data.OleDb is not implemented). The .mdb files are
' SQLite files; Mono.Data.Sqlite does the real work. Only "Data Source=" of a Jet connection
' string is used, "?" parameters are bound by position, and the Jet SQL the program sends
' (bare "index", "delete from X *.*", [brackets]) is passed on in SQLite's form. Text is sorted as
' Jet sorts it: without regard to case, in the order of the language the program runs in.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private Verbindung As SqliteConnection
        Private Verbindungstext As String = ""

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetSortierung))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return Verbindungstext
            End Get
            Set(value As String)
                If Verbindung IsNot Nothing Then Throw New InvalidOperationException("Die Verbindung ist geöffnet; ConnectionString kann nicht geändert werden.")
                Verbindungstext = If(value, "")
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Verbindung Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The file named by "Data Source=", trimmed; other parts are ignored.</summary>
        Friend Shared Function Datenquelle(ByVal text As String) As String
            For Each Teil As String In text.Split(";"c)
                Dim p As Integer = Teil.IndexOf("="c)
                If p > 0 AndAlso Teil.Substring(0, p).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return Teil.Substring(p + 1).Trim()
                End If
            Next
            Return ""
        End Function

        Friend Shared Function SqliteÖffnen(ByVal Datei As String) As SqliteConnection
            If Datei.Length = 0 OrElse Not File.Exists(Datei) Then
                Throw New OleDbException("Die Datei '" & Datei & "' konnte nicht gefunden werden.")
            End If
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = Datei
            b.FailIfMissing = True
            Dim c As New SqliteConnection(b.ToString())
            c.Open()
            Return c
        End Function

        Public Sub Open()
            If Verbindung IsNot Nothing Then Throw New InvalidOperationException("Die Verbindung wurde nicht geschlossen.")
            Verbindung = SqliteÖffnen(Datenquelle(Verbindungstext))
        End Sub

        Public Sub Close()
            If Verbindung IsNot Nothing Then
                Verbindung.Close()
                Verbindung.Dispose()
                Verbindung = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If Verbindung Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
                Return Verbindung
            End Get
        End Property

        ''' <summary>"Tables": TABLE_NAME and TABLE_TYPE ("TABLE") of the user tables.</summary>
        Public Function GetSchema(ByVal collectionName As String) As DataTable
            ' collectionName is ignored, so every name gives the user tables; Jet's "Tables" also
            ' lists system tables and views and has more columns, such as TABLE_CATALOG.
            Dim dt As New DataTable(collectionName)
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            Using c As New SqliteCommand("select name from sqlite_master where type = 'table' and name not like 'sqlite_%' order by name", Sqlite)
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        dt.Rows.Add(r.GetString(0), "TABLE")
                    End While
                End Using
            End Using
            Return dt
        End Function
    End Class

    Public Class OleDbException
        Inherits Exception
        ''' <summary>
        ''' Unlike the library's OleDbException, which has no public constructor and carries an
        ''' Errors collection, this one holds only a message.
        ''' </summary>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' Jet SQL in SQLite's form: outside string literals a bare word index becomes "index",
        ''' "*.*" after the table of a delete is dropped and each ? becomes @p0, @p1, ... in order.
        ''' </summary>
        Friend Shared Function SqlUmsetzen(ByVal sql As String) As String
            ' The library's OleDbCommand passes CommandText unchanged; here it is rewritten, so
            ' "select * from t where index = ? order by name" becomes "select * from t where
            ' "index" = @p0 order by name collate jet".
            Dim aus As New StringBuilder()
            Dim n As Integer = 0
            Dim k As Integer = 0
            While k < sql.Length
                Dim c As Char = sql(k)
                If c = "'"c Then
                    Dim ende As Integer = sql.IndexOf("'"c, k + 1)
                    If ende < 0 Then ende = sql.Length - 1
                    aus.Append(sql, k, ende - k + 1)
                    k = ende + 1
                ElseIf c = "["c Then
                    Dim ende As Integer = sql.IndexOf("]"c, k + 1)
                    If ende < 0 Then ende = sql.Length - 1
                    aus.Append(sql, k, ende - k + 1)
                    k = ende + 1
                ElseIf c = "?"c Then
                    aus.Append("@p" & n)
                    n += 1
                    k += 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim ende As Integer = k
                    While ende < sql.Length AndAlso (Char.IsLetterOrDigit(sql(ende)) OrElse sql(ende) = "_"c)
                        ende += 1
                    End While
                    Dim Wort As String = sql.Substring(k, ende - k)
                    aus.Append(If(Wort.Equals("index", StringComparison.OrdinalIgnoreCase), """" & Wort & """", Wort))
                    k = ende
                ElseIf c = "*"c AndAlso k + 2 < sql.Length AndAlso sql.Substring(k, 3) = "*.*" AndAlso
                        sql.TrimStart().StartsWith("delete", StringComparison.OrdinalIgnoreCase) Then
                    k += 3
                Else
                    aus.Append(c)
                    k += 1
                End If
            End While
            Return Sortiert(aus.ToString())
        End Function

        ''' <summary>Each term of an "order by" at the end of the statement sorts text by JetSortierung.</summary>
        Private Shared Function Sortiert(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "\border\s+by\s+(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return sql
            Dim Begriffe = m.Groups(1).Value.Split(","c).Select(Function(b) Regex.Replace(b.Trim(), "^(.*?)(\s+(asc|desc))?$", "$1 collate jet$2", RegexOptions.IgnoreCase))
            Return sql.Substring(0, m.Groups(1).Index) & String.Join(", ", Begriffe)
        End Function

        Private Function SqliteBefehl() As SqliteCommand
            Dim c As New SqliteCommand(SqlUmsetzen(CommandText), Connection.Sqlite)
            For n As Integer = 0 To Parameters.Count - 1
                ' A parameter whose Value is Nothing is bound as NULL here, where Jet reports that
                ' the parameter has no default value.
                c.Parameters.AddWithValue("@p" & n, If(Parameters(n).Value, DBNull.Value))
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = SqliteBefehl()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim c As SqliteCommand = SqliteBefehl()
            Return New OleDbDataReader(c, c.ExecuteReader())
        End Function

        ''' <summary>
        ''' Dispose does nothing here; a command made by ExecuteReader is disposed when its reader
        ''' is closed.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Jet's order of text: without regard to case, in the current culture (de-DE).</summary>
    <SqliteFunction(Name:="jet", FuncType:=FunctionType.Collation)>
    Public Class JetSortierung
        Inherits SqliteFunction

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Return String.Compare(param1, param2, StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly Befehl As SqliteCommand
        Private ReadOnly Leser As SqliteDataReader

        Friend Sub New(ByVal c As SqliteCommand, ByVal r As SqliteDataReader)
            Befehl = c
            Leser = r
        End Sub

        Public Function Read() As Boolean
            Return Leser.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For n As Integer = 0 To Leser.FieldCount - 1
                    If Leser.GetName(n).Equals(name, StringComparison.OrdinalIgnoreCase) Then Return Leser.GetValue(n)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                ' Values come as Mono.Data.Sqlite gives them, so an integer column yields Int64
                ' where Jet gives Int32 for a Long Integer.
                Return Leser.GetValue(ordinal)
            End Get
        End Property

        Public Function GetName(ByVal ordinal As Integer) As String
            Return Leser.GetName(ordinal)
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return Leser.FieldCount
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Leser.HasRows
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return Leser.IsClosed
            End Get
        End Property

        Public Sub Close()
            If Not Leser.IsClosed Then Leser.Close()
            ' Closing the reader also disposes its command, which the library's reader does not.
            Befehl.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class
End Namespace
