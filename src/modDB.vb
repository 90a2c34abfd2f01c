''' <summary>
''' Creates and inspects Jet (.mdb) databases through ADOX, ADODB, OleDb and JRO, taking inputs and
''' returning results through globals instead of parameters: aktDB, aktTab and aktCol go in, while
''' Tabs, TabAnz, SpaNam, SpaltAnz, RowAnz, tableexists and Fehler come out. Tableprüf fills
''' Tabs/TabAnz, which Table_exists then searches for aktTab, and Spaltennamen_auslesen fills
''' SpaNam, which Fieldexist searches. NeueTabelle and NeueHandyTabelle build fixed-schema tables
''' named aktTab, NeueSpalte adds one text column, and CompactDatabase writes a compacted copy of a
''' file. None of the creating methods refresh Tabs or SpaNam, so the listing methods must run again
''' before those lists reflect a schema change.
''' </summary>
Module modDB
    ''' <summary>
    ''' Scratch objects shared by the table-building methods; each method assigns them anew before
    ''' use, so nothing carries over from one call to the next.
    ''' </summary>
    Dim column As ADOX.Column
    Dim idx As ADOX.Index
    Dim oConn As ADODB.Connection
    Dim oTable As ADOX.Table
    ''' <summary>
    ''' Only NeueHandyTabelle uses this field; the other methods declare a local sConn or a conn
    ''' string that hides it.
    ''' </summary>
    Dim sConn As String
    ''' <summary>
    ''' Tableprüf sets this to True on entry, so a value set from outside is overwritten before it
    ''' is read.
    ''' </summary>
    Public bSkipSystemTables As Boolean
    Public oTablelist

    ''' <summary>
    ''' Creates table aktTab with an autoincrement integer key ID and nine nullable text columns;
    ''' the table is only added to the database by the Tables.Append at the end, so an exception
    ''' before that adds no table and sets Fehler for the caller.
    ''' </summary>
    Public Sub NeueTabelle()
        Dim conn As String
        conn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        oConn = New ADODB.Connection
        ' Opening happens outside the Try, so a bad path in aktDB raises to the caller without
        ' setting Fehler.
        oConn.Open(conn)

        Dim oCatalog As ADOX.Catalog

        Try
            oCatalog = New ADOX.Catalog
            ' The catalog must have its connection before the columns are given it as
            ' ParentCatalog, because provider properties such as AutoIncrement are reachable only
            ' through a column tied to a connected catalog.
            oCatalog.ActiveConnection = oConn

            ' New table
            oTable = New ADOX.Table
            With oTable
                .Name = aktTab
                .ParentCatalog = oCatalog
            End With
            ' Field 1, Autoincrement, PrimaryKey
            column = New ADOX.Column
            With column
                ' ParentCatalog is set before Properties is touched; without it the AutoIncrement
                ' property cannot be found.
                .ParentCatalog = oCatalog
                .Name = "ID"
                .Type = ADOX.DataTypeEnum.adInteger
                ' All Autonumber fields are autoincrement fields
                .Properties("AutoIncrement").Value = True
            End With
            ' Append the column to the Columns Collection of the new table.
            ' Note that the Type had to be specified before the Append.
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            ' Since the new field is a primary key, create an index for it.
            ' Add the indexes after the columns have been added to the table.
            idx = New ADOX.Index
            ' The primary-key index refers to the ID column by name, so it is built after ID has
            ' been appended to the table.
            With idx
                .Name = "Primaerschluessel"
                .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
                .PrimaryKey = True
                .Unique = True
                .Columns.Append("ID", ADOX.DataTypeEnum.adVarWChar)
            End With

            'Append the index to the Indexes collection of the Table
            oTable.Indexes.Append(idx)

            ' Field 2, ... autotermin
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "autotermin"
                .Type = ADOX.DataTypeEnum.adVarWChar
                ' 255 is the largest size of a Jet text field.
                .DefinedSize = 255
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 3, ... Datum
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "autodatum"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 255
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 4, ... gebjed
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "gebjed"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 255
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 5, ... timer
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "timer"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 255
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 6, ... os
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "os"
                .Type = ADOX.DataTypeEnum.adVarWChar
                ' os, lstart, ganzjahr and anzspbr are limited to 50 characters, while anzzh goes
                ' back to 255.
                .DefinedSize = 50
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 7, ... lstart
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "lstart"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 50
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 8, ... ganzjahr
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "ganzjahr"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 50
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 9, ... anzspbr
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "anzspbr"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 50
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            'Field 10, ... anzzh
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = "anzzh"
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 255
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

            oCatalog.Tables.Append(oTable)
        Catch EX As Exception
            ' The message names the text of FrmEinstellungen.tblistNam, not aktTab, so the two
            ' should agree when this runs.
            MessageBox.Show(EX.Message & Environment.NewLine & "Die Tabelle '" & FrmEinstellungen.tblistNam.Text & "' konnte nicht erstellt werden!")
            Fehler = True
        End Try
        ' The connection is closed after End Try, so it is closed on both the success path and the
        ' error path.
        oConn.Close()
        oTable = Nothing
        oCatalog = Nothing
    End Sub

    ''' <summary>
    ''' Adds a nullable 255-character text column aktCol to the existing table aktTab; since the
    ''' table is already in the catalog, Columns.Append changes the database at once. There is no
    ''' Try, so a missing table or a duplicate column name raises to the caller and leaves oConn
    ''' open.
    ''' </summary>
    Public Sub NeueSpalte()
        Dim conn As String
        conn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        oConn = New ADODB.Connection
        oConn.Open(conn)

        Dim oCatalog As ADOX.Catalog

        oCatalog = New ADOX.Catalog
        oCatalog.ActiveConnection = oConn

        'Access Table
        oTable = oCatalog.Tables(aktTab)
        With oTable

            ' New field
            column = New ADOX.Column
            With column
                .ParentCatalog = oCatalog
                .Name = aktCol
                .Type = ADOX.DataTypeEnum.adVarWChar
                .DefinedSize = 255
                .Properties("Nullable").Value = True
            End With
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

        End With
        oConn.Close()
        oTable = Nothing
        oCatalog = Nothing
    End Sub

    ''' <summary>
    ''' Reads the names of the database's user tables into Tabs and counts them in TabAnz; errors
    ''' are shown in a message box, and the lists stay as far as they were filled.
    ''' </summary>
    Public Sub Tableprüf()
        bSkipSystemTables = True
        Dim cn As System.Data.OleDb.OleDbConnection = Nothing
        Dim sConn As String
        Dim dt As System.Data.DataTable
        Dim row As DataRow

        '1. Ersetzungsinhalt mit 0 setzen,
        For i = 0 To 99
            Tabs(i) = ""
        Next

        ' Tabellen einlesen
        i = 0
        ' i and TabAnz rise together, so TabAnz ends as the number of stored names and i as the
        ' next free slot.
        TabAnz = 0

        Try
            sConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
            cn = New System.Data.OleDb.OleDbConnection(sConn)
            cn.Open()

            ' Populate dt with the Access schema
            dt = cn.GetSchema("Tables")

            For Each row In dt.Rows
                ' Because bSkipSystemTables is True here, only rows of type "TABLE" are kept; a
                ' file with one system table and one user table T gives Tabs(0) = "T" and TabAnz =
                ' 1.
                If bSkipSystemTables = False OrElse row("TABLE_TYPE").ToString = "TABLE" Then
                    Tabs(i) = row("TABLE_NAME").ToString()
                    i = i + 1
                    TabAnz = TabAnz + 1
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Fehler beim Ermitteln der Access-Tabellen!" & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Close the connection
            If (Not cn Is Nothing) Then cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Sets tableexists by a linear search of Tabs from 0 through TabAnz inclusive, using the list
    ''' left by the last Tableprüf call.
    ''' </summary>
    Public Sub Table_exists()
        tableexists = False
        For i = 0 To TabAnz
            If aktTab = Tabs(i) Then
                tableexists = True
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Opens SELECT * on aktTab to copy its field names into SpaNam, their count into SpaltAnz and
    ''' the row count into RowAnz.
    ''' </summary>
    Public Sub Spaltennamen_auslesen()
        Dim oConn As New ADODB.Connection()
        Dim oRs As New ADODB.Recordset()

        ' ReDim without Preserve gives 101 slots all set to Nothing, which Fieldexist relies on to
        ' find the end of the list.
        ReDim SpaNam(100)
        SpaltAnz = 0

        Dim sConn As String = "Data Source=" & aktDB
        oConn.Provider = "Microsoft.Jet.OLEDB.4.0;"
        oConn.ConnectionString = sConn
        ' A client-side cursor makes RecordCount return the real number of rows rather than -1.
        oConn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        oConn.Mode = ADODB.ConnectModeEnum.adModeShareDenyNone
        ' Square brackets allow table names with spaces or reserved words.
        Dim Sql As String = "SELECT * FROM [" & aktTab & "]"
        oConn.Open()
        oRs.ActiveConnection = oConn
        oRs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        oRs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        Try
            oRs.Open(Sql, oConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Catch ex As Exception
            ' A table that cannot be opened, for example because it does not exist, is reported;
            ' the caller goes on without its column names.
            MessageBox.Show(ex.Message)
            ' On failure SpaltAnz stays 0 and SpaNam holds only Nothing, so Fieldexist then
            ' returns False for any name.
            oConn.Close()
            Exit Sub
        End Try

        For i = 0 To oRs.Fields.Count - 1
            SpaNam(i) = oRs.Fields(i).Name
        Next

        SpaltAnz = oRs.Fields.Count
        RowAnz = oRs.RecordCount
        oRs.Close()
        oConn.Close()
    End Sub

    ''' <summary>
    ''' Searches SpaNam up to the first empty slot; with SpaNam = {"ID", "name", Nothing, ...},
    ''' "name" returns True at i = 1, and "tel" reaches Nothing at i = 2 and returns False. Only
    ''' slots 0 to 99 are checked.
    ''' </summary>
    Public Function Fieldexist(ByRef aktcol As String) As Boolean
        Fieldexist = False
        For i = 0 To 99
            If SpaNam(i) Is Nothing Then
                Fieldexist = False
                Exit For
            Else
                If aktcol = SpaNam(i) Then
                    Fieldexist = True
                    Exit For
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Uses JRO to write a compacted copy of the database at NewDatabasePath and returns True on
    ''' success; the source file is left in place, and Jet refuses a target file that already
    ''' exists.
    ''' </summary>
    Public Function CompactDatabase(ByVal CurrentDatabasePath As String, ByVal NewDatabasePath As String) As Boolean

        Try
            Dim JetEngine As New JRO.JetEngine()
            Dim strCurrent As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & CurrentDatabasePath & ";"
            Dim strNewDB As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NewDatabasePath & ";"

            JetEngine.CompactDatabase(strCurrent, strNewDB)
            CompactDatabase = True
        Catch ex As Exception
            ' Only the path is shown, not the exception text, and the function returns False.
            MessageBox.Show("Komprimieren von '" & CurrentDatabasePath & "' fehlgeschlagen!")
            CompactDatabase = False
        End Try

    End Function

    ''' <summary>
    ''' Builds table aktTab with an autoincrement key fAutoWert and four nullable 255-character text
    ''' columns, using the same steps as NeueTabelle but with no Try, so any error raises to the
    ''' caller and leaves oConn open.
    ''' </summary>
    Public Sub NeueHandyTabelle()
        Dim oCatalog As ADOX.Catalog
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        oConn = New ADODB.Connection
        oConn.Open(sConn)

        ' Create catalog and map the Connection object
        oCatalog = New ADOX.Catalog
        oCatalog.ActiveConnection = oConn

        ' New table
        oTable = New ADOX.Table
        With oTable
            .Name = aktTab
            .ParentCatalog = oCatalog
        End With

        ' Field 1, Autoincrement, PrimaryKey
        column = New ADOX.Column
        ' As in NeueTabelle, ParentCatalog is set before AutoIncrement so the provider property
        ' can be reached.
        With column
            .ParentCatalog = oCatalog
            .Name = "fAutoWert"
            .Type = ADOX.DataTypeEnum.adInteger
            ' All Autonumber fields are autoincrement fields
            .Properties("AutoIncrement").Value = True
        End With
        ' Append the column to the Columns Collection of the new table.
        ' Note that the Type had to be specified before the Append.
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

        ' Since the new field is a primary key, create an index for it.
        ' Add the indexes after the columns have been added to the table.
        idx = New ADOX.Index
        With idx
            .Name = "Primaerschluessel"
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
            .PrimaryKey = True
            .Unique = True
            .Columns.Append("fAutoWert", ADOX.DataTypeEnum.adVarWChar)
        End With

        'Append the index to the Indexes collection of the Table
        oTable.Indexes.Append(idx)

        ' Field 2, ... name
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "name"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

        ' Field 3, ... geb
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "geb"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

        ' Field 4, ... tel
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "tel"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

        ' Field 5, ... ort
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "ort"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar)

        'Add the new table to the Tables collection of the Catalog

        oCatalog.Tables.Append(oTable)

        oConn.Close()

        oTable = Nothing
        oCatalog = Nothing
    End Sub
End Module
